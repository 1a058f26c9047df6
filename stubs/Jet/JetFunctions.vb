' Stands in for the Jet 4.0 expression service: the functions and conversions of Jet SQL that SQLite
' lacks (Left, Right, Mid, Len, Str, CStr, String, Int, Year, Month, DateSerial, DateAdd, Format, string
' "+", and Jet's conversion of text to dates, numbers and Yes/No), registered on every SQLite
' connection through Mono.Data.Sqlite. Dates are kept as ISO text 'yyyy-MM-dd HH:mm:ss'.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class JetConvert

        Public Shared Function Iso(ByVal d As DateTime) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        Public Shared Function TypeOfDecl(ByVal decl As String) As JetType
            If decl Is Nothing Then Return JetType.Unknown
            Dim d As String = decl.Trim.ToUpperInvariant
            Dim k As Integer = d.IndexOfAny(New Char() {"("c, " "c})
            If k >= 0 Then d = d.Substring(0, k)
            Select Case d
                Case "BIT", "BOOL", "BOOLEAN", "YESNO", "LOGICAL"
                    Return JetType.Bool
                Case "DATETIME", "DATE", "TIME", "SMALLDATE", "TIMESTAMP"
                    Return JetType.DateT
                Case "DOUBLE", "FLOAT", "REAL", "NUMERIC", "DECIMAL", "CURRENCY", "MONEY", "SINGLE"
                    Return JetType.Num
                Case "INT", "INTEGER", "LONG", "SMALLINT", "BIGINT", "TINYINT", "COUNTER", "AUTOINCREMENT"
                    Return JetType.Int
                Case "TEXT", "VARCHAR", "CHAR", "MEMO", "NOTE", "NVARCHAR", "NCHAR", "NTEXT", "LONGTEXT", "STRING"
                    Return JetType.Text
                Case "BLOB", "IMAGE", "OLEOBJECT", "VARBINARY", "BINARY", "LONGBINARY", "GENERAL"
                    Return JetType.Blob
            End Select
            Return JetType.Unknown
        End Function

        ''' <summary>The type of a column that holds values of both types (UNION members, IIF branches).</summary>
        Public Shared Function Merge(ByVal a As JetType, ByVal b As JetType) As JetType
            If a = b Then Return a
            If a = JetType.Null Then Return b
            If b = JetType.Null Then Return a
            If a = JetType.Unknown OrElse b = JetType.Unknown Then Return JetType.Unknown
            If a = JetType.Mixed OrElse b = JetType.Mixed Then Return JetType.Mixed
            Dim numA As Boolean = a = JetType.Num OrElse a = JetType.Int OrElse a = JetType.Bool
            Dim numB As Boolean = b = JetType.Num OrElse b = JetType.Int OrElse b = JetType.Bool
            If numA AndAlso numB Then
                If a = JetType.Num OrElse b = JetType.Num Then Return JetType.Num
                Return JetType.Int
            End If
            If (a = JetType.Text AndAlso b = JetType.DateT) OrElse (a = JetType.DateT AndAlso b = JetType.Text) Then Return JetType.Text
            Return JetType.Mixed
        End Function

        ''' <summary>A parameter's value as SQLite takes it, and its type.</summary>
        Public Shared Function ParamValue(ByVal p As OleDbParameter, ByRef t As JetType) As Object
            Dim v As Object = p.Value
            If v Is Nothing OrElse TypeOf v Is DBNull Then
                t = JetType.Null
                Return DBNull.Value
            End If
            If p.TypeGiven AndAlso p.OleDbType = OleDbType.Date AndAlso TypeOf v Is String Then
                t = JetType.DateT
                Return ToTarget(v, JetType.DateT)
            End If
            Select Case Type.GetTypeCode(v.GetType)
                Case TypeCode.Boolean
                    t = JetType.Bool
                    Return If(CBool(v), -1L, 0L)
                Case TypeCode.DateTime
                    t = JetType.DateT
                    Return Iso(CDate(v))
                Case TypeCode.String, TypeCode.Char
                    t = JetType.Text
                    Return v.ToString
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32, TypeCode.Int64
                    t = JetType.Int
                    Return Convert.ToInt64(v, CultureInfo.InvariantCulture)
                Case TypeCode.Single, TypeCode.Double, TypeCode.Decimal, TypeCode.UInt64
                    t = JetType.Num
                    Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
            End Select
            If TypeOf v Is Byte() Then
                t = JetType.Blob
                Return v
            End If
            t = JetType.Text
            Return v.ToString
        End Function

        ''' <summary>A value (as SQLite takes it) converted for a column of type t as Jet converts it.</summary>
        Public Shared Function ToTarget(ByVal v As Object, ByVal t As JetType) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then
                If t = JetType.Bool Then Return 0L
                Return DBNull.Value
            End If
            Select Case t
                Case JetType.DateT
                    If TypeOf v Is String Then
                        Dim s As String = CStr(v)
                        If s.Trim = "" Then Return DBNull.Value
                        Dim d As DateTime
                        If TryParseDate(s, False, d) Then Return Iso(d)
                        Throw JetError.Mismatch()
                    End If
                    If TypeOf v Is Long OrElse TypeOf v Is Double Then Return Iso(DateTime.FromOADate(Convert.ToDouble(v)))
                Case JetType.Num, JetType.Int
                    Dim d As Double
                    If TypeOf v Is String Then
                        If CStr(v).Trim = "" Then Return DBNull.Value
                        If Not TryParseNumber(CStr(v), d) Then Throw JetError.Mismatch()
                    ElseIf TypeOf v Is Long OrElse TypeOf v Is Double Then
                        d = Convert.ToDouble(v)
                    Else
                        Throw JetError.Mismatch()
                    End If
                    ' Jet's Long Integer and Counter columns hold 32 bits and its Integer and Byte
                    ' columns hold less, so Jet reports an overflow when a value such as
                    ' 3000000000 is stored in one of them. Here every Int column gets a 64-bit
                    ' Long with no range check, and 3000000000 is kept. Half values still round to
                    ' even, as in Jet: 2.5 gives 2.
                    If t = JetType.Int Then Return CLng(Math.Round(d, MidpointRounding.ToEven))
                    Return d
                Case JetType.Bool
                    If TypeOf v Is Long OrElse TypeOf v Is Double Then Return If(Convert.ToDouble(v) <> 0, -1L, 0L)
                    If TypeOf v Is String Then
                        Dim b As Long
                        If TryParseBool(CStr(v), b) Then Return b
                        Throw JetError.Mismatch()
                    End If
                    Throw JetError.Mismatch()
                Case JetType.Text
                    If TypeOf v Is Long OrElse TypeOf v Is Double Then Return ToJetText(v)
            End Select
            Return v
        End Function

        Public Shared Function TryParseBool(ByVal s As String, ByRef b As Long) As Boolean
            Dim x As String = s.Trim
            If x = "" Then
                b = 0
                Return True
            End If
            If String.Equals(x, "True", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(x, "Yes", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(x, "On", StringComparison.OrdinalIgnoreCase) OrElse x = "是" OrElse x = "真" Then
                b = -1
                Return True
            End If
            If String.Equals(x, "False", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(x, "No", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(x, "Off", StringComparison.OrdinalIgnoreCase) OrElse x = "否" OrElse x = "假" Then
                b = 0
                Return True
            End If
            Dim d As Double
            If TryParseNumber(x, d) Then
                b = If(d <> 0, -1L, 0L)
                Return True
            End If
            Return False
        End Function

        ''' <summary>A number from text as Jet reads it (group separators allowed; "True"/"False" are -1/0).</summary>
        Public Shared Function TryParseNumber(ByVal s As String, ByRef d As Double) As Boolean
            Dim x As String = s.Trim
            If x = "" Then Return False
            If Double.TryParse(x, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return True
            If Double.TryParse(x, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Return True
            If String.Equals(x, "True", StringComparison.OrdinalIgnoreCase) Then
                d = -1
                Return True
            End If
            If String.Equals(x, "False", StringComparison.OrdinalIgnoreCase) Then
                d = 0
                Return True
            End If
            Return False
        End Function

        ''' <summary>A number or text as Jet shows it as text (CStr).</summary>
        Public Shared Function ToJetText(ByVal v As Object) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is String Then Return v
            If TypeOf v Is Double Then Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(CDbl(v))
            If TypeOf v Is Long Then Return CLng(v).ToString(CultureInfo.InvariantCulture)
            If TypeOf v Is Byte() Then Return System.Text.Encoding.Unicode.GetString(CType(v, Byte()))
            Return Convert.ToString(v, CultureInfo.CurrentCulture)
        End Function

        Public Shared Function ToDbl(ByVal v As Object, ByRef d As Double) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            If TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Integer Then
                d = Convert.ToDouble(v)
                Return True
            End If
            If TypeOf v Is String Then Return TryParseNumber(CStr(v), d)
            Return False
        End Function

        ''' <summary>A date from a value (ISO or other date text, or a Jet date number).</summary>
        Public Shared Function ToDate(ByVal v As Object, ByRef d As DateTime) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            If TypeOf v Is String Then Return TryParseDate(CStr(v), False, d)
            If TypeOf v Is Long OrElse TypeOf v Is Double Then
                d = DateTime.FromOADate(Convert.ToDouble(v))
                Return True
            End If
            If TypeOf v Is DateTime Then
                d = CDate(v)
                Return True
            End If
            Return False
        End Function

        Private Shared ReadOnly ReYmd As New Regex("^(\d{4})\s*[-/.]\s*(\d{1,2})\s*[-/.]\s*(\d{1,2})(?:(?:\s+|T)(.*))?$", RegexOptions.Compiled)
        Private Shared ReadOnly ReChinese As New Regex("^(\d{2,4})\s*年\s*(\d{1,2})\s*月(?:\s*(\d{1,2})\s*日)?\s*(.*)$", RegexOptions.Compiled)
        Private Shared ReadOnly ReMdy As New Regex("^(\d{1,2})\s*[-/.]\s*(\d{1,2})\s*[-/.]\s*(\d{2,4})(?:\s+(.*))?$", RegexOptions.Compiled)
        Private Shared ReadOnly ReTime As New Regex("^(上午|下午|AM|PM|A\.M\.|P\.M\.)?\s*(\d{1,2})(?::|时)(\d{1,2})(?:(?::|分)(\d{1,2})(?:\.\d+)?秒?)?\s*(上午|下午|AM|PM|A\.M\.|P\.M\.)?$", RegexOptions.Compiled Or RegexOptions.IgnoreCase)

        ''' <summary>
        ''' Reads date text as Jet does: year first (yyyy-M-d, yyyy/M/d, yyyy年M月d日), or year last, read
        ''' month first in a #literal# and in the culture's order otherwise (the other order if the first
        ''' gives no date), with an optional time of day.
        ''' </summary>
        Public Shared Function TryParseDate(ByVal s As String, ByVal isLiteral As Boolean, ByRef d As DateTime) As Boolean
            Dim x As String = s.Trim
            If x = "" Then Return False
            Dim y, m, dd As Integer
            Dim timePart As String = Nothing
            Dim ok As Boolean = False
            Dim mt As Match = ReYmd.Match(x)
            If mt.Success Then
                y = CInt(mt.Groups(1).Value) : m = CInt(mt.Groups(2).Value) : dd = CInt(mt.Groups(3).Value)
                timePart = mt.Groups(4).Value
                ok = True
            Else
                mt = ReChinese.Match(x)
                If mt.Success Then
                    y = CInt(mt.Groups(1).Value) : m = CInt(mt.Groups(2).Value)
                    dd = If(mt.Groups(3).Success, CInt(mt.Groups(3).Value), 1)
                    timePart = mt.Groups(4).Value
                    ok = True
                Else
                    mt = ReMdy.Match(x)
                    If mt.Success Then
                        Dim a As Integer = CInt(mt.Groups(1).Value)
                        Dim b As Integer = CInt(mt.Groups(2).Value)
                        y = CInt(mt.Groups(3).Value)
                        Dim monthFirst As Boolean = isLiteral OrElse Not CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern.TrimStart.StartsWith("d", StringComparison.OrdinalIgnoreCase)
                        If monthFirst Then
                            m = a : dd = b
                        Else
                            m = b : dd = a
                        End If
                        If m > 12 AndAlso dd <= 12 Then
                            Dim tmp As Integer = m : m = dd : dd = tmp
                        End If
                        timePart = mt.Groups(4).Value
                        ok = True
                    End If
                End If
            End If
            If ok Then
                If y < 100 Then y += If(y < 30, 2000, 1900)
                If y < 1 OrElse y > 9999 OrElse m < 1 OrElse m > 12 OrElse dd < 1 OrElse dd > DateTime.DaysInMonth(y, m) Then Return False
                Dim tod As TimeSpan = TimeSpan.Zero
                If timePart IsNot Nothing AndAlso timePart.Trim <> "" Then
                    If Not TryParseTime(timePart.Trim, tod) Then Return False
                End If
                d = New DateTime(y, m, dd).Add(tod)
                Return True
            End If
            Dim tod2 As TimeSpan
            If TryParseTime(x, tod2) Then
                d = New DateTime(1899, 12, 30).Add(tod2)
                Return True
            End If
            If Regex.IsMatch(x, "^[-+]?\d+(\.\d+)?$") Then Return False
            If DateTime.TryParse(x, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
            If DateTime.TryParse(x, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
            Return DateTime.TryParse(x, CultureInfo.GetCultureInfo("zh-CN"), DateTimeStyles.AllowWhiteSpaces, d)
        End Function

        Private Shared Function TryParseTime(ByVal s As String, ByRef t As TimeSpan) As Boolean
            Dim mt As Match = ReTime.Match(s)
            If Not mt.Success Then Return False
            Dim h As Integer = CInt(mt.Groups(2).Value)
            Dim mi As Integer = CInt(mt.Groups(3).Value)
            Dim se As Integer = If(mt.Groups(4).Success, CInt(mt.Groups(4).Value), 0)
            Dim ampm As String = (mt.Groups(1).Value & mt.Groups(5).Value).ToUpperInvariant
            If ampm.StartsWith("P") OrElse ampm = "下午" Then
                If h < 12 Then h += 12
            ElseIf ampm.StartsWith("A") OrElse ampm = "上午" Then
                If h = 12 Then h = 0
            End If
            If h > 23 OrElse mi > 59 OrElse se > 59 Then Return False
            t = New TimeSpan(h, mi, se)
            Return True
        End Function

        Private Shared Registered As Boolean

        ''' <summary>Registers the Jet functions with Mono.Data.Sqlite (once, before any connection opens).</summary>
        Public Shared Sub RegisterFunctions()
            If Registered Then Return
            Registered = True
            For Each t As Type In New Type() {GetType(FnAdd), GetType(FnLeft), GetType(FnRight), GetType(FnMid), GetType(FnLen),
                    GetType(FnStr), GetType(FnCStr), GetType(FnString), GetType(FnInt), GetType(FnFix), GetType(FnYear),
                    GetType(FnMonth), GetType(FnDay), GetType(FnDateSerial), GetType(FnDateAdd), GetType(FnDateDiff),
                    GetType(FnFormat), GetType(FnDate), GetType(FnBool), GetType(FnNum), GetType(FnLong), GetType(FnRound),
                    GetType(FnInStr), GetType(FnPow)}
                SqliteFunction.RegisterFunction(t)
            Next
        End Sub
    End Class

    ''' <summary>Base of the Jet functions: a Null argument gives Null, a failure gives Null.</summary>
    Friend MustInherit Class JetFn
        Inherits SqliteFunction

        Protected Overridable ReadOnly Property NullIn As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Try
                If NullIn Then
                    For Each a As Object In args
                        If a Is Nothing OrElse TypeOf a Is DBNull Then Return DBNull.Value
                    Next
                End If
                Dim r As Object = Calc(args)
                If r Is Nothing Then Return DBNull.Value
                Return r
            Catch
                Return DBNull.Value
            End Try
        End Function

        Protected MustOverride Function Calc(ByVal a() As Object) As Object

        Protected Shared Function Txt(ByVal v As Object) As String
            Return CStr(JetConvert.ToJetText(v))
        End Function

        Protected Shared Function Num(ByVal v As Object) As Double
            Dim d As Double
            If Not JetConvert.ToDbl(v, d) Then Throw JetError.Mismatch()
            Return d
        End Function

        Protected Shared Function Dt(ByVal v As Object) As DateTime
            Dim d As DateTime
            If Not JetConvert.ToDate(v, d) Then Throw JetError.Mismatch()
            Return d
        End Function
    End Class

    ' Jet's "+": joins two strings, adds anything else.
    <SqliteFunction(Name:="jetadd", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnAdd
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            If TypeOf a(0) Is String AndAlso TypeOf a(1) Is String Then Return CStr(a(0)) & CStr(a(1))
            Dim x, y As Double
            If JetConvert.ToDbl(a(0), x) AndAlso JetConvert.ToDbl(a(1), y) Then
                If TypeOf a(0) Is Long AndAlso TypeOf a(1) Is Long Then Return CLng(a(0)) + CLng(a(1))
                Return x + y
            End If
            ' Jet's "+" raises a type mismatch when one side is text that does not read as a
            ' number, as in 1 + "abc". Here both sides are joined as text instead. ToDbl fails on
            ' "abc", so the result is Txt(1) & "abc", which is "1abc".
            Return Txt(a(0)) & Txt(a(1))
        End Function
    End Class

    <SqliteFunction(Name:="jetleft", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnLeft
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Return Microsoft.VisualBasic.Strings.Left(Txt(a(0)), CInt(Num(a(1))))
        End Function
    End Class

    <SqliteFunction(Name:="jetright", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnRight
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Return Microsoft.VisualBasic.Strings.Right(Txt(a(0)), CInt(Num(a(1))))
        End Function
    End Class

    <SqliteFunction(Name:="jetmid", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class FnMid
        Inherits JetFn
        Protected Overrides ReadOnly Property NullIn As Boolean
            Get
                Return False
            End Get
        End Property
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            If TypeOf a(0) Is DBNull OrElse TypeOf a(1) Is DBNull Then Return DBNull.Value
            If TypeOf a(2) Is DBNull Then Return Microsoft.VisualBasic.Strings.Mid(Txt(a(0)), CInt(Num(a(1))))
            Return Microsoft.VisualBasic.Strings.Mid(Txt(a(0)), CInt(Num(a(1))), CInt(Num(a(2))))
        End Function
    End Class

    <SqliteFunction(Name:="jetlen", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnLen
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Return CLng(Txt(a(0)).Length)
        End Function
    End Class

    ' Str: the number as text with a leading space when it is not negative.
    <SqliteFunction(Name:="jetstr", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnStr
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Return Microsoft.VisualBasic.Conversion.Str(Num(a(0)))
        End Function
    End Class

    <SqliteFunction(Name:="jetcstr", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnCStr
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Return Txt(a(0))
        End Function
    End Class

    ' String(n, c) and Space(n) (as String(n, ' ')).
    <SqliteFunction(Name:="jetstring", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnString
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Dim n As Integer = CInt(Num(a(0)))
            If n < 0 Then Throw JetError.Mismatch()
            Dim c As Char
            If TypeOf a(1) Is Long Then
                ' A numeric character code is given straight to ChrW here. VBA's String first
                ' reduces a code above 255 with Mod 256, so String(3, 321) gives "AAA" there, but
                ' here it gives three copies of ChrW(321).
                c = ChrW(CInt(a(1)))
            Else
                Dim s As String = Txt(a(1))
                If s = "" Then Throw JetError.Mismatch()
                c = s(0)
            End If
            Return New String(c, n)
        End Function
    End Class

    <SqliteFunction(Name:="jetint", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnInt
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            If TypeOf a(0) Is Long Then Return a(0)
            Return Math.Floor(Num(a(0)))
        End Function
    End Class

    <SqliteFunction(Name:="jetfix", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnFix
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            If TypeOf a(0) Is Long Then Return a(0)
            Return Math.Truncate(Num(a(0)))
        End Function
    End Class

    <SqliteFunction(Name:="jetyear", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnYear
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Return CLng(Dt(a(0)).Year)
        End Function
    End Class

    <SqliteFunction(Name:="jetmonth", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnMonth
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Return CLng(Dt(a(0)).Month)
        End Function
    End Class

    <SqliteFunction(Name:="jetday", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnDay
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Return CLng(Dt(a(0)).Day)
        End Function
    End Class

    ' DateSerial: months past 12 and days past the month's end (or 0 for the last day of the month
    ' before) carry over.
    <SqliteFunction(Name:="jetdateserial", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class FnDateSerial
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Dim d As DateTime = Microsoft.VisualBasic.DateAndTime.DateSerial(CInt(Num(a(0))), CInt(Num(a(1))), CInt(Num(a(2))))
            Return JetConvert.Iso(d)
        End Function
    End Class

    <SqliteFunction(Name:="jetdateadd", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class FnDateAdd
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Return JetConvert.Iso(Microsoft.VisualBasic.DateAndTime.DateAdd(Txt(a(0)), Num(a(1)), Dt(a(2))))
        End Function
    End Class

    <SqliteFunction(Name:="jetdatediff", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class FnDateDiff
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Return Microsoft.VisualBasic.DateAndTime.DateDiff(Txt(a(0)), Dt(a(1)), Dt(a(2)))
        End Function
    End Class

    ' Format(value, pattern): dates (ISO or other date text) and numbers formatted as VB's Format does.
    <SqliteFunction(Name:="jetformat", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnFormat
        Inherits JetFn
        Protected Overrides ReadOnly Property NullIn As Boolean
            Get
                Return False
            End Get
        End Property
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            If a(0) Is Nothing OrElse TypeOf a(0) Is DBNull Then Return DBNull.Value
            Dim v As Object = a(0)
            If TypeOf v Is String Then
                Dim d As DateTime
                Dim x As Double
                If JetConvert.TryParseNumber(CStr(v), x) AndAlso Not CStr(v).Contains("/") AndAlso Not CStr(v).Contains("-") Then
                    v = x
                ElseIf JetConvert.TryParseDate(CStr(v), False, d) Then
                    v = d
                End If
            End If
            If a(1) Is Nothing OrElse TypeOf a(1) Is DBNull Then Return JetConvert.ToJetText(v)
            Return Microsoft.VisualBasic.Strings.Format(v, Txt(a(1)))
        End Function
    End Class

    <SqliteFunction(Name:="jetdate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnDate
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Dim d As DateTime
            If JetConvert.ToDate(a(0), d) Then Return JetConvert.Iso(d)
            Return DBNull.Value
        End Function
    End Class

    ' A value written to a Yes/No column: True is -1, Null is False.
    <SqliteFunction(Name:="jetbool", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnBool
        Inherits JetFn
        Protected Overrides ReadOnly Property NullIn As Boolean
            Get
                Return False
            End Get
        End Property
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            If a(0) Is Nothing OrElse TypeOf a(0) Is DBNull Then Return 0L
            If TypeOf a(0) Is Long OrElse TypeOf a(0) Is Double Then Return If(Convert.ToDouble(a(0)) <> 0, -1L, 0L)
            Dim b As Long
            If JetConvert.TryParseBool(Txt(a(0)), b) Then Return b
            Return 0L
        End Function
    End Class

    <SqliteFunction(Name:="jetnum", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnNum
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Dim d As Double
            If JetConvert.ToDbl(a(0), d) Then Return d
            Return DBNull.Value
        End Function
    End Class

    <SqliteFunction(Name:="jetlong", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnLong
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Dim d As Double
            ' Rounds half to even into a 64-bit Long with no range check, so 3000000000 comes back
            ' whole. A Jet Long Integer is 32-bit and would overflow on that value.
            If JetConvert.ToDbl(a(0), d) Then Return CLng(Math.Round(d, MidpointRounding.ToEven))
            Return DBNull.Value
        End Function
    End Class

    <SqliteFunction(Name:="jetround", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnRound
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Return Math.Round(Num(a(0)), CInt(Num(a(1))), MidpointRounding.ToEven)
        End Function
    End Class

    ' InStr(s1, s2) (third argument Null) or InStr(start, s1, s2).
    <SqliteFunction(Name:="jetinstr", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class FnInStr
        Inherits JetFn
        Protected Overrides ReadOnly Property NullIn As Boolean
            Get
                Return False
            End Get
        End Property
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            ' A Null third argument selects the two-argument form. So InStr(1, "abc", Null) runs
            ' here as InStr("1", "abc") and gives 0, while VBA's InStr gives Null when the string
            ' sought is Null.
            If TypeOf a(2) Is DBNull Then
                If TypeOf a(0) Is DBNull OrElse TypeOf a(1) Is DBNull Then Return DBNull.Value
                Return CLng(Microsoft.VisualBasic.Strings.InStr(Txt(a(0)), Txt(a(1)), Microsoft.VisualBasic.CompareMethod.Text))
            End If
            If TypeOf a(0) Is DBNull OrElse TypeOf a(1) Is DBNull Then Return DBNull.Value
            Return CLng(Microsoft.VisualBasic.Strings.InStr(CInt(Num(a(0))), Txt(a(1)), Txt(a(2)), Microsoft.VisualBasic.CompareMethod.Text))
        End Function
    End Class

    <SqliteFunction(Name:="jetpow", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnPow
        Inherits JetFn
        Protected Overrides Function Calc(ByVal a() As Object) As Object
            Return Math.Pow(Num(a(0)), Num(a(1)))
        End Function
    End Class

End Namespace
