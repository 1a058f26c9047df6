' Stand-in for ComponentOne's C1.Win.C1Input: text boxes with a typed Value (C1TextBox), drop-down boxes with a
' "..." (modal) button, up/down buttons and a drop-down that shows a form created by class name
' (C1DropDownControl, DropDownForm), date and number boxes (C1DateEdit, C1NumericEdit), labels and buttons.
' Built on TextBox, Label and Button; the drop-down is a borderless window under the box. Appearance settings
' (visual styles, vertical alignment, format inheritance) are accepted and ignored.
Imports System.ComponentModel
Imports System.Globalization

Namespace C1.Win.C1Input

    Public Enum VisualStyle
        Custom
        System
        Office2007Blue
        Office2010Blue
    End Enum

    Public Enum VerticalAlignEnum
        Top
        Center
        Bottom
    End Enum

    <Flags>
    Public Enum DropDownControlButtonFlags
        None = 0
        UpDown = 1
        DropDown = 2
        Modal = 4
    End Enum

    ''' <summary>How a value is shown as text.</summary>
    Public Enum FormatTypeEnum
        ''' <summary>The value's own text; dates as short dates.</summary>
        DefaultFormat = 0
        ''' <summary>A number with two decimals, without group separators ("0.00").</summary>
        Number = 6
        ''' <summary>A whole number ("0").</summary>
        WholeNumber = 10
        ShortDate = 12
        LongDate = 16
        ''' <summary>As DefaultFormat (no custom pattern is used by the program).</summary>
        CustomFormat = 30
    End Enum

    <Flags>
    Public Enum FormatInfoInheritFlags
        None = 0
    End Enum

    <Flags>
    Public Enum DropDownFormOptionsFlags
        None = 0
    End Enum

    ''' <summary>A display or edit format of a box.</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class FormatInfo
        Private ReadOnly _owner As C1TextBox
        Private _formatType As FormatTypeEnum

        Friend Sub New(ByVal owner As C1TextBox)
            _owner = owner
        End Sub

        Public Property FormatType As FormatTypeEnum
            Get
                Return _formatType
            End Get
            Set(ByVal value As FormatTypeEnum)
                _formatType = value
                _owner.RefreshText()
            End Set
        End Property

        Public Property Inherit As FormatInfoInheritFlags
    End Class

    Public Class DropDownClosedEventArgs
        Inherits EventArgs

        Private ReadOnly _selected As Boolean

        Public Sub New(ByVal selected As Boolean)
            _selected = selected
        End Sub

        ''' <summary>True when the drop-down closed on a choice (DialogResult OK, a date picked).</summary>
        Public ReadOnly Property Selected As Boolean
            Get
                Return _selected
            End Get
        End Property
    End Class

    Public Delegate Sub DropDownClosedEventHandler(ByVal sender As Object, ByVal e As DropDownClosedEventArgs)

    ' ---------------------------------------------------------------------------------------------------------
    ' C1TextBox
    ' ---------------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' A text box with a Value of type DataType. The Value follows the Text (an empty box's Value is DBNull) and
    ''' setting the Value shows it formatted by FormatType; with TextDetached the two are kept apart.
    ''' It is a bordered control holding the editing TextBox, centred in its height, and (for the drop-down
    ''' boxes) the buttons beside it; the TextBox's keyboard, mouse and focus events are raised as its own.
    ''' </summary>
    Public Class C1TextBox
        Inherits Control
        Implements ISupportInitialize

        Private _value As Object = DBNull.Value
        Private _dataType As Type = GetType(String)
        Private _textDetached As Boolean
        Private _formatType As FormatTypeEnum
        Private _settingText As Boolean
        Private _initializing As Boolean
        Private _relayingFocus As Boolean
        Private _borderStyle As BorderStyle = BorderStyle.Fixed3D
        Private _verticalAlign As VerticalAlignEnum = VerticalAlignEnum.Center
        Private ReadOnly _displayFormat As FormatInfo
        Private ReadOnly _editFormat As FormatInfo
        Friend ReadOnly Box As EditBox

        Public Event ValueChanged As EventHandler

        Public Sub New()
            _displayFormat = New FormatInfo(Me)
            _editFormat = New FormatInfo(Me)
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Box = New EditBox(Me)
            Controls.Add(Box)
            BackColor = SystemColors.Window
        End Sub

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(100, 21)
            End Get
        End Property

        ' --- the editing TextBox's properties, shown as the box's own ---

        Public Overrides Property Text As String
            Get
                Return Box.Text
            End Get
            Set(ByVal value As String)
                Box.Text = value
            End Set
        End Property

        Public Property Multiline As Boolean
            Get
                Return Box.Multiline
            End Get
            Set(ByVal value As Boolean)
                Box.Multiline = value
                LayoutBox()
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return Box.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                Box.ReadOnly = value
            End Set
        End Property

        Public Property CharacterCasing As CharacterCasing
            Get
                Return Box.CharacterCasing
            End Get
            Set(ByVal value As CharacterCasing)
                Box.CharacterCasing = value
            End Set
        End Property

        Public Property TextAlign As HorizontalAlignment
            Get
                Return Box.TextAlign
            End Get
            Set(ByVal value As HorizontalAlignment)
                Box.TextAlign = value
            End Set
        End Property

        Public Property BorderStyle As BorderStyle
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As BorderStyle)
                _borderStyle = value
                LayoutBox()
                Invalidate()
            End Set
        End Property

        ''' <summary>Kept; the box keeps the size it is given.</summary>
        Public Overrides Property AutoSize As Boolean

        ''' <summary>
        ''' True while the editing TextBox has the keyboard, except while a mouse button is held down in the box's
        ''' drop-down: a click there counts as being in the drop-down, not in the box.
        ''' </summary>
        Public Shadows ReadOnly Property Focused As Boolean
            Get
                Return Box.Focused AndAlso Not PointerInDropDown()
            End Get
        End Property

        Friend Overridable Function PointerInDropDown() As Boolean
            Return False
        End Function

        ''' <summary>Set while the drop-down opens, when the keyboard leaves the box and comes straight back.</summary>
        Friend Property SuppressFocusRelay As Boolean

        Public Shadows Function Focus() As Boolean
            Return Box.Focus()
        End Function

        ' --- layout and painting ---

        ''' <summary>Room kept at the right for buttons (none here).</summary>
        Friend Overridable Function ButtonAreaWidth() As Integer
            Return 0
        End Function

        ''' <summary>Places the buttons in the area at the right (none here).</summary>
        Friend Overridable Sub LayoutButtons(ByVal area As Rectangle)
        End Sub

        Private Function InnerRectangle() As Rectangle
            Dim b As Integer = If(_borderStyle = BorderStyle.None, 0, If(_borderStyle = BorderStyle.FixedSingle, 1, 2))
            Dim r As Rectangle = ClientRectangle
            r.Inflate(-b, -b)
            Return r
        End Function

        Friend Sub LayoutBox()
            If Box Is Nothing Then Return
            Dim r As Rectangle = InnerRectangle()
            Dim buttons As Integer = Math.Min(ButtonAreaWidth(), Math.Max(0, r.Width - 4))
            LayoutButtons(New Rectangle(r.Right - buttons, r.Top, buttons, r.Height))
            Dim w As Integer = Math.Max(1, r.Width - buttons - 2)
            If Box.Multiline Then
                Box.SetBounds(r.Left + 1, r.Top, w, Math.Max(1, r.Height))
            Else
                Dim h As Integer = Box.PreferredHeight
                Dim y As Integer = r.Top
                Select Case _verticalAlign
                    Case VerticalAlignEnum.Center
                        y = r.Top + Math.Max(0, (r.Height - h) \ 2)
                    Case VerticalAlignEnum.Bottom
                        y = r.Top + Math.Max(0, r.Height - h)
                End Select
                Box.SetBounds(r.Left + 1, y, w, Math.Min(h, Math.Max(1, r.Height)))
            End If
        End Sub

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            LayoutBox()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Select Case _borderStyle
                Case BorderStyle.FixedSingle
                    ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.WindowFrame, ButtonBorderStyle.Solid)
                Case BorderStyle.Fixed3D
                    ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, Border3DStyle.Sunken)
            End Select
        End Sub

        Protected Overrides Sub OnBackColorChanged(ByVal e As EventArgs)
            MyBase.OnBackColorChanged(e)
            If BackColor.A = 255 Then Box.BackColor = BackColor
        End Sub

        Protected Overrides Sub OnForeColorChanged(ByVal e As EventArgs)
            MyBase.OnForeColorChanged(e)
            If Box IsNot Nothing Then Box.ForeColor = ForeColor
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            If Box Is Nothing Then Return
            Box.Font = Font
            LayoutBox()
        End Sub

        Protected Overrides Sub OnTabStopChanged(ByVal e As EventArgs)
            MyBase.OnTabStopChanged(e)
            If Box IsNot Nothing Then Box.TabStop = TabStop

        End Sub

        ' --- the editing TextBox's events, raised as the box's own ---

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            If _relayingFocus Then
                MyBase.OnGotFocus(e)
            Else
                Box.Focus()
            End If
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            If _relayingFocus Then MyBase.OnLostFocus(e)
        End Sub

        Friend Sub RelayFocus(ByVal gotFocus As Boolean, ByVal e As EventArgs)
            If SuppressFocusRelay Then Return
            _relayingFocus = True
            Try
                If gotFocus Then OnGotFocus(e) Else OnLostFocus(e)
            Finally
                _relayingFocus = False
            End Try
        End Sub

        Friend Sub RelayKeyDown(ByVal e As KeyEventArgs)
            OnKeyDown(e)
        End Sub

        Friend Sub RelayKeyUp(ByVal e As KeyEventArgs)
            OnKeyUp(e)
        End Sub

        Friend Sub RelayKeyPress(ByVal e As KeyPressEventArgs)
            OnKeyPress(e)
        End Sub

        Friend Sub RelayTextChanged(ByVal e As EventArgs)
            OnTextChanged(e)
        End Sub

        Friend Sub RelayClick(ByVal e As EventArgs, ByVal isDouble As Boolean)
            If isDouble Then OnDoubleClick(e) Else OnClick(e)
        End Sub

        Friend Sub RelayMouse(ByVal kind As Integer, ByVal e As MouseEventArgs)
            Dim moved As New MouseEventArgs(e.Button, e.Clicks, e.X + Box.Left, e.Y + Box.Top, e.Delta)
            Select Case kind
                Case 0 : OnMouseDown(moved)
                Case 1 : OnMouseUp(moved)
                Case 2 : OnMouseMove(moved)
            End Select
        End Sub

        ''' <summary>A click on the border or margin puts the keyboard in the editing TextBox.</summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If Not Box.Focused AndAlso Box.CanFocus Then Box.Focus()
            MyBase.OnMouseDown(e)
        End Sub

        Friend Sub RelayMouseLeave(ByVal e As EventArgs)

            OnMouseLeave(e)
        End Sub

        <Bindable(True), TypeConverter(GetType(StringConverter))>
        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(ByVal value As Object)
                If value Is Nothing Then value = DBNull.Value
                If Not _textDetached AndAlso Not TypeOf value Is DBNull Then value = ConvertOrKeep(value)
                Dim changed As Boolean = Not Object.Equals(_value, value)
                _value = value
                If Not _textDetached Then SetTextFromValue()
                If changed Then OnValueChanged(EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The type Value takes when it follows the Text.</summary>
        Public Property DataType As Type
            Get
                Return _dataType
            End Get
            Set(ByVal value As Type)
                _dataType = If(value, GetType(String))
            End Set
        End Property

        ''' <summary>When True, Text and Value are set independently.</summary>
        Public Property TextDetached As Boolean
            Get
                Return _textDetached
            End Get
            Set(ByVal value As Boolean)
                _textDetached = value
            End Set
        End Property

        Public Property FormatType As FormatTypeEnum
            Get
                Return _formatType
            End Get
            Set(ByVal value As FormatTypeEnum)
                _formatType = value
                RefreshText()
            End Set
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property DisplayFormat As FormatInfo
            Get
                Return _displayFormat
            End Get
        End Property

        ''' <summary>
        ''' Only the FormatType of EditFormat has an effect here, and it does no more than call
        ''' RefreshText. FormatValue reads only DisplayFormat and FormatType, so text being edited
        ''' looks the same as displayed text. ComponentOne formats the value by EditFormat while the
        ''' box has the focus.
        ''' </summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property EditFormat As FormatInfo
            Get
                Return _editFormat
            End Get
        End Property

        ''' <summary>
        ''' EmptyAsNull is kept but never read in this stub, and empty or all-blank text always
        ''' gives a DBNull Value. ComponentOne's C1TextBox treats an empty string as null only when
        ''' EmptyAsNull is True.
        ''' </summary>
        Public Property EmptyAsNull As Boolean
        ''' <summary>
        ''' DisabledForeColor is stored but never applied in this stub, so the text colour does not
        ''' change when the box is disabled. ComponentOne draws a disabled box's text in this
        ''' colour.
        ''' </summary>
        Public Property DisabledForeColor As Color = SystemColors.GrayText
        Public Property VisualStyle As VisualStyle

        ''' <summary>Where a one-line box's text sits in its height.</summary>
        Public Property VerticalAlign As VerticalAlignEnum
            Get
                Return _verticalAlign
            End Get
            Set(ByVal value As VerticalAlignEnum)
                _verticalAlign = value
                LayoutBox()
            End Set
        End Property

        Public Property VisualStyleBaseStyle As VisualStyle

        ''' <summary>Until EndInit (the designer's settings), TextChanged and ValueChanged are not raised.</summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
        End Sub

        Protected Overridable Sub OnValueChanged(ByVal e As EventArgs)
            If Not _initializing Then RaiseEvent ValueChanged(Me, e)
        End Sub

        ''' <summary>Typed text becomes the Value (when it reads as DataType) before TextChanged is raised.</summary>
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If _initializing Then
                Dim initial As Object = Nothing
                If Not _settingText AndAlso Not _textDetached AndAlso TryParse(Text, initial) Then _value = initial
                Return
            End If
            If Not _settingText AndAlso Not _textDetached Then

                Dim parsed As Object = Nothing
                If TryParse(Text, parsed) AndAlso Not Object.Equals(parsed, _value) Then
                    _value = parsed
                    MyBase.OnTextChanged(e)
                    OnValueChanged(EventArgs.Empty)
                    Return
                End If
            End If
            MyBase.OnTextChanged(e)
        End Sub

        ''' <summary>On leaving, typed text is shown in the display format.</summary>
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            If Not _textDetached AndAlso Not TypeOf _value Is DBNull Then SetTextFromValue()
            MyBase.OnLeave(e)
        End Sub

        Friend Sub RefreshText()
            If Not _textDetached AndAlso Not TypeOf _value Is DBNull Then SetTextFromValue()
        End Sub

        Private Sub SetTextFromValue()
            Dim s As String = FormatValue(_value)
            If s = Text Then Return
            _settingText = True
            Try
                Text = s
            Finally
                _settingText = False
            End Try
        End Sub

        ''' <summary>Shows a value as text in the display format.</summary>
        Protected Overridable Function FormatValue(ByVal v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            Dim ft As FormatTypeEnum = If(_displayFormat.FormatType <> FormatTypeEnum.DefaultFormat, _displayFormat.FormatType, _formatType)
            Dim culture As CultureInfo = CultureInfo.CurrentCulture
            If TypeOf v Is Date Then
                Return CDate(v).ToString(If(ft = FormatTypeEnum.LongDate, "D", "d"), culture)
            End If
            If IsNumber(v) Then
                Select Case ft
                    Case FormatTypeEnum.Number
                        Return Convert.ToDecimal(v).ToString("0.00", culture)
                    Case FormatTypeEnum.WholeNumber
                        Return Convert.ToDecimal(v).ToString("0", culture)
                End Select
                Return Convert.ToString(v, culture)
            End If
            Return v.ToString()
        End Function

        ''' <summary>Reads text as DataType; empty text is DBNull.</summary>
        Protected Overridable Function TryParse(ByVal s As String, ByRef result As Object) As Boolean
            If s Is Nothing OrElse s.Trim() = "" Then
                result = DBNull.Value
                Return True
            End If
            Dim culture As CultureInfo = CultureInfo.CurrentCulture
            Select Case Type.GetTypeCode(_dataType)
                Case TypeCode.String
                    result = s
                    Return True
                Case TypeCode.DateTime
                    Dim d As Date
                    If Date.TryParse(s, culture, DateTimeStyles.AllowWhiteSpaces, d) OrElse
                       Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then
                        result = d
                        Return True
                    End If
                    Return False
                Case TypeCode.Boolean
                    Dim b As Boolean
                    If Boolean.TryParse(s, b) Then
                        result = b
                        Return True
                    End If
                    Return False
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Dim n As Decimal
                    If Decimal.TryParse(s, NumberStyles.Any, culture, n) Then
                        Try
                            result = Convert.ChangeType(n, _dataType, culture)
                            Return True
                        Catch ex As OverflowException
                            Return False
                        End Try
                    End If
                    Return False
                Case Else
                    Try
                        result = Convert.ChangeType(s, _dataType, culture)
                        Return True
                    Catch ex As Exception
                        Return False
                    End Try
            End Select
        End Function

        Private Function ConvertOrKeep(ByVal v As Object) As Object
            If _dataType.IsInstanceOfType(v) Then Return v
            Try
                If TypeOf v Is String Then
                    Dim parsed As Object = Nothing
                    If TryParse(CStr(v), parsed) Then Return parsed
                    Return v
                End If
                Return Convert.ChangeType(v, _dataType, CultureInfo.CurrentCulture)
            Catch ex As Exception
                Return v
            End Try
        End Function

        Private Shared Function IsNumber(ByVal v As Object) As Boolean
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return True
            End Select
            Return False
        End Function
    End Class

    ''' <summary>The editing TextBox inside a C1TextBox; it hands its events on to the box.</summary>
    Friend Class EditBox
        Inherits TextBox

        Private ReadOnly _owner As C1TextBox

        Friend Sub New(ByVal owner As C1TextBox)
            _owner = owner
            BorderStyle = BorderStyle.None
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            _owner.RelayTextChanged(e)
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            _owner.RelayFocus(True, e)
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            _owner.RelayFocus(False, e)
        End Sub

        ' Key events are raised by the box only (once each); the TextBox still edits by them unless Handled.
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            _owner.RelayKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
            _owner.RelayKeyUp(e)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            _owner.RelayKeyPress(e)
        End Sub


        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            _owner.RelayClick(e, False)
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            _owner.RelayClick(e, True)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            _owner.RelayMouse(0, e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _owner.RelayMouse(1, e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            _owner.RelayMouse(2, e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            _owner.RelayMouseLeave(e)
        End Sub
    End Class

    ' ---------------------------------------------------------------------------------------------------------
    ' C1DropDownControl and its drop-down
    ' ---------------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' A text box with buttons at its right end: "..." raises ModalButtonClick, the arrow opens the drop-down
    ''' (the form named by DropDownFormClassName), the up/down pair steps a number.
    ''' </summary>
    Public Class C1DropDownControl
        Inherits C1TextBox

        Private ReadOnly _buttonBar As EditButtonBar
        Private _visibleButtons As DropDownControlButtonFlags = DropDownControlButtonFlags.DropDown
        Private _dropDownFormClassName As String = ""
        Private _dropDownForm As DropDownForm
        Private _host As DropDownHost
        Private _closing As Boolean

        Public Event ModalButtonClick As EventHandler
        Public Event DropDownClosed As DropDownClosedEventHandler

        Public Sub New()
            _buttonBar = New EditButtonBar(Me)
            Controls.Add(_buttonBar)
            _buttonBar.UpdateButtons()
        End Sub

        Friend Overrides Function ButtonAreaWidth() As Integer
            Return If(_buttonBar Is Nothing OrElse Not _buttonBar.HasButtons, 0, _buttonBar.Width)
        End Function

        Friend Overrides Sub LayoutButtons(ByVal area As Rectangle)
            If _buttonBar IsNot Nothing Then _buttonBar.Bounds = area
        End Sub

        Public Property VisibleButtons As DropDownControlButtonFlags
            Get
                Return _visibleButtons
            End Get
            Set(ByVal value As DropDownControlButtonFlags)
                _visibleButtons = value
                _buttonBar.UpdateButtons()
            End Set
        End Property

        ''' <summary>The full class name of the DropDownForm to show, e.g. "jalbelor.DropDownForm".</summary>
        Public Property DropDownFormClassName As String
            Get
                Return _dropDownFormClassName
            End Get
            Set(ByVal value As String)
                value = If(value, "")
                If value = _dropDownFormClassName AndAlso _dropDownForm IsNot Nothing Then Return
                CloseDropDown()
                If _dropDownForm IsNot Nothing Then _dropDownForm.Dispose()
                _dropDownForm = Nothing
                _dropDownFormClassName = value
                If value <> "" Then _dropDownForm = CreateDropDownForm(value)
            End Set
        End Property

        ''' <summary>The drop-down form made from DropDownFormClassName (Nothing when none is named).</summary>
        <Browsable(False)>
        Public ReadOnly Property DropDownForm As DropDownForm
            Get
                Return _dropDownForm
            End Get
        End Property

        Private Function CreateDropDownForm(ByVal className As String) As DropDownForm
            ' The callers build the name from Application.ProductName, which is the host process's product when the
            ' program's forms run inside another process (the test runner): then a drop-down form of the same class
            ' name is looked for in the assemblies built against this one.
            Dim simpleName As String = className.Substring(className.LastIndexOf("."c) + 1)
            Dim t As Type = Nothing
            For Each asm As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
                If t Is Nothing Then t = asm.GetType(className, False)
            Next
            For Each asm As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
                If t Is Nothing AndAlso asm.GetReferencedAssemblies().Any(Function(n) n.Name = GetType(DropDownForm).Assembly.GetName().Name) Then
                    t = asm.GetTypes().FirstOrDefault(Function(c) c.Name = simpleName AndAlso GetType(DropDownForm).IsAssignableFrom(c))
                End If
            Next
            If t IsNot Nothing AndAlso GetType(DropDownForm).IsAssignableFrom(t) Then
                Dim form As DropDownForm = DirectCast(Activator.CreateInstance(t), DropDownForm)
                form.SetOwnerControl(Me)
                Return form
            End If
            Throw New ArgumentException("找不到下拉窗体类 " & className & "。")
        End Function

        Friend Overrides Function PointerInDropDown() As Boolean
            Return DroppedDown AndAlso _host.HandlingClick
        End Function

        ''' <summary>True while the drop-down is shown.</summary>
        Friend ReadOnly Property DroppedDown As Boolean
            Get
                Return _host IsNot Nothing AndAlso _host.Visible
            End Get
        End Property

        ''' <summary>Whether the box has a button of that kind at all.</summary>
        Friend Overridable Function ShowsButton(ByVal button As DropDownControlButtonFlags) As Boolean
            Return True
        End Function

        ''' <summary>The control the drop-down shows; Nothing when there is none.</summary>
        Friend Overridable Function GetDropDownContent() As Control
            Return _dropDownForm
        End Function

        ''' <summary>Called just before the drop-down shows.</summary>
        Friend Overridable Sub OnDropDownOpening()
        End Sub

        ''' <summary>Called once the drop-down shows; the drop-down is then fitted to its content again.</summary>
        Friend Overridable Sub OnDropDownShown()
        End Sub

        Public Sub OpenDropDown()
            If DroppedDown OrElse _closing Then Return
            Dim content As Control = GetDropDownContent()
            If content Is Nothing Then Return
            If _dropDownForm IsNot Nothing AndAlso content Is _dropDownForm Then _dropDownForm.ResetDialogResult()
            OnDropDownOpening()
            If _host Is Nothing Then _host = New DropDownHost()
            SuppressFocusRelay = True
            Try
                _host.Open(Me, content)
            Finally
                SuppressFocusRelay = False
            End Try
            OnDropDownShown()
            If DroppedDown Then _host.ClientSize = content.Size


        End Sub

        Public Sub CloseDropDown()
            CloseDropDownCore(False)
        End Sub

        Friend Sub CloseDropDownCore(ByVal selected As Boolean)
            If Not DroppedDown OrElse _closing Then Return
            _closing = True
            Try
                _host.Hide()
            Finally
                _closing = False
            End Try
            OnDropDownClosed(New DropDownClosedEventArgs(selected))
        End Sub

        Protected Overridable Sub OnDropDownClosed(ByVal e As DropDownClosedEventArgs)
            RaiseEvent DropDownClosed(Me, e)
        End Sub

        Protected Overridable Sub OnModalButtonClick(ByVal e As EventArgs)
            RaiseEvent ModalButtonClick(Me, e)
        End Sub

        ''' <summary>Steps the value by one for the up/down buttons.</summary>
        Protected Overridable Sub OnUpDown(ByVal delta As Integer)
            Dim v As Object = Value
            Dim n As Decimal = 0
            If Not TypeOf v Is DBNull Then
                Try
                    n = Convert.ToDecimal(v, CultureInfo.CurrentCulture)
                Catch ex As Exception
                    Return
                End Try
            End If
            Value = n + delta
        End Sub

        Friend Sub ButtonClicked(ByVal button As DropDownControlButtonFlags, ByVal delta As Integer)
            If Not Enabled OrElse [ReadOnly] Then
                If button <> DropDownControlButtonFlags.Modal OrElse Not Enabled Then Return
            End If
            Select Case button
                Case DropDownControlButtonFlags.Modal
                    OnModalButtonClick(EventArgs.Empty)
                Case DropDownControlButtonFlags.DropDown
                    If Not Focused Then Focus()
                    If DroppedDown Then CloseDropDown() Else OpenDropDown()
                Case DropDownControlButtonFlags.UpDown
                    OnUpDown(delta)
            End Select
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If (e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down)) AndAlso
               (_visibleButtons And DropDownControlButtonFlags.DropDown) <> 0 Then
                If DroppedDown Then CloseDropDown() Else OpenDropDown()
                e.Handled = True
            ElseIf e.KeyCode = Keys.Escape AndAlso DroppedDown Then
                CloseDropDown()
                e.Handled = True
            ElseIf (_visibleButtons And DropDownControlButtonFlags.UpDown) <> 0 AndAlso (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) Then
                OnUpDown(If(e.KeyCode = Keys.Up, 1, -1))
                e.Handled = True
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            CloseDropDown()
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            If Not Visible Then CloseDropDown()
            MyBase.OnVisibleChanged(e)
        End Sub

        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            _buttonBar.Invalidate()
            MyBase.OnEnabledChanged(e)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If _host IsNot Nothing Then _host.Dispose()
                If _dropDownForm IsNot Nothing Then _dropDownForm.Dispose()
                _host = Nothing
                _dropDownForm = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>The buttons at the right end of a drop-down box; they never take the focus.</summary>
    Friend Class EditButtonBar
        Inherits Control

        Private Const ButtonWidth As Integer = 17
        Private ReadOnly _owner As C1DropDownControl
        Private ReadOnly _buttons As New List(Of DropDownControlButtonFlags)
        Private _pressed As Integer = -1
        Private _pressedUp As Boolean

        Friend Sub New(ByVal owner As C1DropDownControl)
            _owner = owner
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer, True)
            TabStop = False
            Cursor = Cursors.Default
        End Sub

        Friend ReadOnly Property HasButtons As Boolean
            Get
                Return _buttons.Count > 0
            End Get
        End Property

        Friend Sub UpdateButtons()
            _buttons.Clear()
            For Each b As DropDownControlButtonFlags In New DropDownControlButtonFlags() {
                    DropDownControlButtonFlags.UpDown, DropDownControlButtonFlags.DropDown, DropDownControlButtonFlags.Modal}
                If (_owner.VisibleButtons And b) <> 0 AndAlso _owner.ShowsButton(b) Then _buttons.Add(b)
            Next
            Width = ButtonWidth * _buttons.Count
            Visible = _buttons.Count > 0
            _owner.LayoutBox()
            Invalidate()

        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim h As Integer = ClientSize.Height
            For i As Integer = 0 To _buttons.Count - 1
                Dim r As New Rectangle(i * ButtonWidth, 0, ButtonWidth, h)
                Dim state As ButtonState = If(_owner.Enabled, ButtonState.Normal, ButtonState.Inactive)
                Select Case _buttons(i)
                    Case DropDownControlButtonFlags.UpDown
                        Dim up As New Rectangle(r.X, r.Y, r.Width, h \ 2)
                        Dim down As New Rectangle(r.X, r.Y + h \ 2, r.Width, h - h \ 2)
                        ControlPaint.DrawScrollButton(e.Graphics, up, ScrollButton.Up,
                            If(_pressed = i AndAlso _pressedUp, ButtonState.Pushed, state))
                        ControlPaint.DrawScrollButton(e.Graphics, down, ScrollButton.Down,
                            If(_pressed = i AndAlso Not _pressedUp, ButtonState.Pushed, state))
                    Case DropDownControlButtonFlags.DropDown
                        ControlPaint.DrawComboButton(e.Graphics, r, If(_pressed = i, ButtonState.Pushed, state))
                    Case DropDownControlButtonFlags.Modal
                        ControlPaint.DrawButton(e.Graphics, r, If(_pressed = i, ButtonState.Pushed, state))
                        Using brush As New SolidBrush(If(_owner.Enabled, SystemColors.ControlText, SystemColors.GrayText))
                            Dim cx As Integer = r.X + r.Width \ 2
                            Dim cy As Integer = r.Y + r.Height \ 2 + 2
                            For d As Integer = -4 To 4 Step 4
                                e.Graphics.FillRectangle(brush, cx + d - 1, cy, 2, 2)
                            Next
                        End Using
                End Select
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            Dim i As Integer = e.X \ ButtonWidth
            If i < 0 OrElse i >= _buttons.Count Then Return
            _pressed = i
            _pressedUp = e.Y < ClientSize.Height \ 2
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim i As Integer = _pressed
            _pressed = -1
            Invalidate()
            If i < 0 OrElse i >= _buttons.Count OrElse Not ClientRectangle.Contains(e.Location) Then Return
            _owner.ButtonClicked(_buttons(i), If(_pressedUp, 1, -1))
        End Sub
    End Class

    ''' <summary>
    ''' The borderless window the drop-down shows in, just under its box. It opens without taking the keyboard
    ''' from the box, so typing goes on while it shows.
    ''' </summary>
    Friend Class DropDownHost
        Inherits Form
        Implements IMessageFilter

        Private ReadOnly _focusSink As New Button()
        Private _content As Control
        Private _filtering As Boolean

        ''' <summary>True while a mouse click in the drop-down is being handled.</summary>
        Friend Property HandlingClick As Boolean

        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Const WM_LBUTTONDOWN As Integer = &H201, WM_MBUTTONDBLCLK As Integer = &H209
            If m.Msg >= WM_LBUTTONDOWN AndAlso m.Msg <= WM_MBUTTONDBLCLK AndAlso Visible Then
                Dim target As Control = Control.FromHandle(m.HWnd)
                If target IsNot Nothing AndAlso (target Is Me OrElse Contains(target)) Then
                    HandlingClick = True
                    BeginInvoke(New MethodInvoker(Sub() HandlingClick = False))
                End If
            End If
            Return False
        End Function

        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible AndAlso Not _filtering Then
                Application.AddMessageFilter(Me)
                _filtering = True
            ElseIf Not Visible AndAlso _filtering Then
                Application.RemoveMessageFilter(Me)
                _filtering = False
            End If
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If _filtering Then Application.RemoveMessageFilter(Me)
            _filtering = False
            MyBase.Dispose(disposing)
        End Sub


        Friend Sub New()
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            StartPosition = FormStartPosition.Manual
            ControlBox = False
            MinimizeBox = False
            MaximizeBox = False
            KeyPreview = True
            ' Gets the focus when the window shows, so that nothing in the drop-down is selected by it.
            _focusSink.Size = New Size(0, 0)
            _focusSink.TabIndex = 0
            Controls.Add(_focusSink)
        End Sub

        Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
            Get
                Return True
            End Get
        End Property

        Friend Sub Open(ByVal box As C1DropDownControl, ByVal content As Control)
            If _content IsNot content Then
                If _content IsNot Nothing Then Controls.Remove(_content)
                _content = content
                Dim form As Form = TryCast(content, Form)
                If form IsNot Nothing Then
                    form.TopLevel = False
                    form.FormBorderStyle = FormBorderStyle.None
                End If
                content.Location = Point.Empty
                Controls.Add(content)
            End If
            ClientSize = content.Size
            Dim below As Point = box.PointToScreen(New Point(0, box.Height))
            Dim area As Rectangle = Screen.FromControl(box).WorkingArea
            If below.Y + Height > area.Bottom Then below.Y = box.PointToScreen(Point.Empty).Y - Height
            If below.X + Width > area.Right Then below.X = Math.Max(area.Left, area.Right - Width)
            Location = below
            ActiveControl = _focusSink
            Dim ownerForm As Form = TryCast(box.TopLevelControl, Form)
            content.Visible = True
            If Not Visible Then
                If ownerForm IsNot Nothing AndAlso Me.Owner Is Nothing Then Me.Owner = ownerForm
                Show()
            End If
            BringToFront()
            ' Showing a window moves the keyboard to it: give it back to the box.
            If ownerForm IsNot Nothing Then ownerForm.Activate()
            box.Focus()
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Escape Then
                Dim box As C1DropDownControl = OwnerBox()
                If box IsNot Nothing Then box.CloseDropDown() Else Hide()
                e.Handled = True
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Private Function OwnerBox() As C1DropDownControl
            Dim ddf As DropDownForm = TryCast(_content, DropDownForm)
            If ddf IsNot Nothing Then Return ddf.OwnerControl
            Return TryCast(_content?.Tag, C1DropDownControl)
        End Function

        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            ' Closed with its owner form; otherwise only hidden, to be shown again.
            If e.CloseReason = CloseReason.UserClosing Then
                e.Cancel = True
                Hide()
            End If
            MyBase.OnFormClosing(e)
        End Sub
    End Class

    ''' <summary>
    ''' The base of the program's drop-down forms. It shows inside the drop-down of its OwnerControl; setting
    ''' DialogResult to OK (or Cancel) closes the drop-down, raising the owner's DropDownClosed with Selected
    ''' True (or False).
    ''' </summary>
    Public Class DropDownForm
        Inherits Form

        Private _owner As C1DropDownControl
        Private _dialogResult As DialogResult = DialogResult.None

        Public Sub New()
            TopLevel = False
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
        End Sub

        <Browsable(False)>
        Public ReadOnly Property OwnerControl As C1DropDownControl
            Get
                Return _owner
            End Get
        End Property

        Friend Sub SetOwnerControl(ByVal owner As C1DropDownControl)
            _owner = owner
        End Sub

        ''' <summary>The control meant to get the keyboard in the drop-down; kept, the box keeps the keyboard.</summary>
        Public Property FocusControl As Control
        Public Property Options As DropDownFormOptionsFlags
        Public Property BorderStyle As BorderStyle

        ''' <summary>OK or Cancel closes the drop-down once the code that set it has finished.</summary>
        Public Shadows Property DialogResult As DialogResult
            Get
                Return _dialogResult
            End Get
            Set(ByVal value As DialogResult)
                _dialogResult = value
                If value = DialogResult.None OrElse _owner Is Nothing Then Return
                Dim selected As Boolean = (value = DialogResult.OK)
                Dim box As C1DropDownControl = _owner
                Dim closeDropDown As MethodInvoker = Sub()
                                                         If _dialogResult = value Then box.CloseDropDownCore(selected)
                                                     End Sub
                If box.IsHandleCreated Then box.BeginInvoke(closeDropDown) Else closeDropDown()
            End Set
        End Property

        Friend Sub ResetDialogResult()
            _dialogResult = DialogResult.None
        End Sub
    End Class

    ' ---------------------------------------------------------------------------------------------------------
    ' Date and number boxes
    ' ---------------------------------------------------------------------------------------------------------

    ''' <summary>The settings of a date box's drop-down calendar.</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class DateEditCalendar
        Public Property AnnuallyBoldedDates As Date() = New Date() {}
        Public Property BoldedDates As Date() = New Date() {}
        Public Property MonthlyBoldedDates As Date() = New Date() {}
        Public Property ClearText As String = "清除"
        Public Property TodayText As String = "今天"
        Public Property ShowClearButton As Boolean = True
        Public Property ShowTodayButton As Boolean = True
        Public Property Font As Font
        Public Property Margin As Padding
        Public Property SelectedDate As Date = Date.Today
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle
    End Class

    ''' <summary>A date box: Value is a Date, or DBNull when empty; the arrow drops down a calendar.</summary>
    Public Class C1DateEdit
        Inherits C1DropDownControl

        Private ReadOnly _calendar As New DateEditCalendar()
        Private _panel As Panel
        Private _month As MonthCalendar
        Private _today As Button
        Private _clear As Button

        Public Sub New()
            DataType = GetType(Date)
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Calendar As DateEditCalendar
            Get
                Return _calendar
            End Get
        End Property

        Friend Overrides Function GetDropDownContent() As Control
            If _panel Is Nothing Then
                _month = New MonthCalendar()
                _month.MaxSelectionCount = 1
                _month.Location = Point.Empty
                AddHandler _month.DateSelected, AddressOf OnDateSelected
                _today = New Button()
                AddHandler _today.Click, AddressOf OnTodayClick
                _clear = New Button()
                AddHandler _clear.Click, AddressOf OnClearClick
                _panel = New Panel()
                _panel.BorderStyle = BorderStyle.FixedSingle
                _panel.Tag = Me
                _panel.Controls.Add(_month)
                _panel.Controls.Add(_today)
                _panel.Controls.Add(_clear)
            End If
            Return _panel
        End Function

        Friend Overrides Sub OnDropDownOpening()
            If _calendar.Font IsNot Nothing Then _month.Font = _calendar.Font
            _month.BoldedDates = _calendar.BoldedDates
            _month.AnnuallyBoldedDates = _calendar.AnnuallyBoldedDates
            _month.MonthlyBoldedDates = _calendar.MonthlyBoldedDates
            _month.ShowToday = False
            _month.Size = _month.SingleMonthSize
            Dim current As Date = If(TypeOf Value Is Date, CDate(Value), Date.Today)
            _month.SetDate(current)
            LayoutCalendar()
        End Sub

        ''' <summary>The calendar may take another height once shown: the buttons and the drop-down follow it.</summary>
        Friend Overrides Sub OnDropDownShown()
            LayoutCalendar()
        End Sub

        Private Sub LayoutCalendar()
            Dim buttonTop As Integer = _month.Height + 2
            Dim x As Integer = 2
            _today.Text = _calendar.TodayText.Replace("&", "")
            _clear.Text = _calendar.ClearText.Replace("&", "")
            For Each b As Button In New Button() {_today, _clear}
                Dim shown As Boolean = If(b Is _today, _calendar.ShowTodayButton, _calendar.ShowClearButton)
                b.Visible = shown
                If shown Then
                    b.SetBounds(x, buttonTop, 60, 24)
                    x += 64
                End If
            Next
            Dim extra As Integer = If(_calendar.ShowTodayButton OrElse _calendar.ShowClearButton, 28, 0)
            _panel.Size = New Size(_month.Width + 2, _month.Height + extra + 2)
        End Sub

        Private Sub OnDateSelected(ByVal sender As Object, ByVal e As DateRangeEventArgs)
            Value = e.Start.Date
            CloseDropDownCore(True)
        End Sub

        Private Sub OnTodayClick(ByVal sender As Object, ByVal e As EventArgs)
            Value = Date.Today
            CloseDropDownCore(True)
        End Sub

        Private Sub OnClearClick(ByVal sender As Object, ByVal e As EventArgs)
            Value = DBNull.Value
            CloseDropDownCore(True)
        End Sub

        Protected Overrides Sub OnUpDown(ByVal delta As Integer)
            If TypeOf Value Is Date Then Value = CDate(Value).AddDays(delta)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso _panel IsNot Nothing Then _panel.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A number box: Value is a Decimal (DataType), stepped by its up/down buttons.</summary>
    Public Class C1NumericEdit
        Inherits C1DropDownControl

        Public Sub New()
            DataType = GetType(Decimal)
            TextAlign = HorizontalAlignment.Right
        End Sub

        ''' <summary>No calculator drops down: a number box shows only up/down and "..." buttons.</summary>
        Friend Overrides Function ShowsButton(ByVal button As DropDownControlButtonFlags) As Boolean
            Return button <> DropDownControlButtonFlags.DropDown
        End Function


        ''' <summary>Lets through digits, signs, the decimal and group separators and editing keys.</summary>
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            Dim nf As NumberFormatInfo = CultureInfo.CurrentCulture.NumberFormat
            Dim c As String = e.KeyChar.ToString()
            If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse c = nf.NegativeSign OrElse
                    c = nf.PositiveSign OrElse c = nf.NumberDecimalSeparator OrElse c = nf.NumberGroupSeparator) Then
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    ' ---------------------------------------------------------------------------------------------------------
    ' Labels and buttons
    ' ---------------------------------------------------------------------------------------------------------

    ''' <summary>A label with a Value; the Value is shown as its Text unless TextDetached.</summary>
    Public Class C1Label
        Inherits Label
        Implements ISupportInitialize

        Private _value As Object = DBNull.Value

        <TypeConverter(GetType(StringConverter))>
        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(ByVal value As Object)
                _value = If(value, DBNull.Value)
                If Not TextDetached Then Text = If(TypeOf _value Is DBNull, "", _value.ToString())
            End Set
        End Property

        Public Property TextDetached As Boolean
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1Button
        Inherits Button

        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle
    End Class

End Namespace
