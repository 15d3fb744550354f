' Stand-in for Microsoft SQL Server: the T-SQL functions, LIKE and the case-insensitive
' collation that SQLite lacks, added to every SQLite connection the stand-in opens.

Friend Module SqlFunctions

    Private registered As Boolean

    Sub Register()
        SyncLock GetType(SqlFunctions)
            If registered Then Return
            registered = True
            For Each t As Type In New Type() {GetType(FnGetDate), GetType(FnYear), GetType(FnMonth), GetType(FnDay),
                    GetType(FnDatePart), GetType(FnDateDiff), GetType(FnDateAdd), GetType(FnToDate), GetType(FnToDay),
                    GetType(FnConvStyle), GetType(FnCharIndex), GetType(FnLen), GetType(FnLeft), GetType(FnRight),
                    GetType(FnUpper), GetType(FnLower), GetType(FnLike2), GetType(FnLike3), GetType(FnObjName), GetType(CollCI)}
                SqliteFunction.RegisterFunction(t)
            Next
        End SyncLock
    End Sub

    Function DateText(d As DateTime) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function

    Private ReadOnly dateFormats As String() = {"yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd",
        "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss"}

    ' A stored or given value as a date; Nothing when it is not one.
    Function ToDate(v As Object) As DateTime?
        If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
        If TypeOf v Is DateTime Then Return CDate(v)
        If TypeOf v Is Long OrElse TypeOf v Is Double Then Return New DateTime(1900, 1, 1).AddDays(CDbl(v))
        Dim s As String = CStr(v).Trim()
        Dim d As DateTime
        If DateTime.TryParseExact(s, dateFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
        If DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
        Return Nothing
    End Function

    Function PartName(p As Object) As String
        Select Case LCase(CStr(p))
            Case "year", "yy", "yyyy" : Return "year"
            Case "quarter", "qq", "q" : Return "quarter"
            Case "month", "mm", "m" : Return "month"
            Case "dayofyear", "dy", "y" : Return "dayofyear"
            Case "day", "dd", "d" : Return "day"
            Case "week", "wk", "ww" : Return "week"
            Case "weekday", "dw", "w" : Return "weekday"
            Case "hour", "hh" : Return "hour"
            Case "minute", "mi", "n" : Return "minute"
            Case "second", "ss", "s" : Return "second"
            Case "millisecond", "ms" : Return "millisecond"
        End Select
        Throw New ArgumentException("'" & CStr(p) & "' is not a recognized datepart option.")
    End Function

    Function DatePart(p As String, d As DateTime) As Long
        Select Case PartName(p)
            Case "year" : Return d.Year
            Case "quarter" : Return (d.Month - 1) \ 3 + 1
            Case "month" : Return d.Month
            Case "dayofyear" : Return d.DayOfYear
            Case "day" : Return d.Day
            Case "week" : Return (d.DayOfYear + CInt(New DateTime(d.Year, 1, 1).DayOfWeek) - 1) \ 7 + 1
            Case "weekday" : Return CInt(d.DayOfWeek) + 1
            Case "hour" : Return d.Hour
            Case "minute" : Return d.Minute
            Case "second" : Return d.Second
            Case Else : Return d.Millisecond
        End Select
    End Function

    Function DateDiff(p As String, a As DateTime, b As DateTime) As Long
        Select Case PartName(p)
            Case "year" : Return b.Year - a.Year
            Case "quarter" : Return (b.Year - a.Year) * 4 + ((b.Month - 1) \ 3 - (a.Month - 1) \ 3)
            Case "month" : Return (b.Year - a.Year) * 12 + b.Month - a.Month
            Case "dayofyear", "day", "weekday" : Return CLng((b.Date - a.Date).TotalDays)
            Case "week" : Return CLng((b.Date.AddDays(-CInt(b.DayOfWeek)) - a.Date.AddDays(-CInt(a.DayOfWeek))).TotalDays) \ 7
            Case "hour" : Return CLng(Math.Floor((b - a.Date).TotalHours) - Math.Floor((a - a.Date).TotalHours))
            Case "minute" : Return CLng(Math.Floor((b - a.Date).TotalMinutes) - Math.Floor((a - a.Date).TotalMinutes))
            Case "second" : Return CLng(Math.Floor((b - a.Date).TotalSeconds) - Math.Floor((a - a.Date).TotalSeconds))
            Case Else : Return CLng((b - a).TotalMilliseconds)
        End Select
    End Function

    Function DateAdd(p As String, n As Double, d As DateTime) As DateTime
        Select Case PartName(p)
            Case "year" : Return d.AddYears(CInt(Fix(n)))
            Case "quarter" : Return d.AddMonths(CInt(Fix(n)) * 3)
            Case "month" : Return d.AddMonths(CInt(Fix(n)))
            Case "dayofyear", "day", "weekday" : Return d.AddDays(Fix(n))
            Case "week" : Return d.AddDays(Fix(n) * 7)
            Case "hour" : Return d.AddHours(Fix(n))
            Case "minute" : Return d.AddMinutes(Fix(n))
            Case "second" : Return d.AddSeconds(Fix(n))
            Case Else : Return d.AddMilliseconds(Fix(n))
        End Select
    End Function

    Private ReadOnly likeCache As New Dictionary(Of String, Regex)

    ' T-SQL LIKE (%, _, [..], [^..]), without regard to case.
    Function LikeMatch(pattern As Object, value As Object, esc As Object) As Object
        If IsDBNull(pattern) OrElse IsDBNull(value) Then Return DBNull.Value
        Dim p As String = Convert.ToString(pattern, CultureInfo.InvariantCulture)
        Dim e As String = If(esc Is Nothing OrElse IsDBNull(esc), "", CStr(esc))
        Dim key As String = e & ChrW(0) & p
        Dim rx As Regex = Nothing
        SyncLock likeCache
            If Not likeCache.TryGetValue(key, rx) Then
                Dim sb As New StringBuilder("^")
                Dim i As Integer = 0
                While i < p.Length
                    Dim c As Char = p(i)
                    If e <> "" AndAlso c = e(0) AndAlso i + 1 < p.Length Then
                        sb.Append(Regex.Escape(p(i + 1).ToString())) : i += 2 : Continue While
                    End If
                    Select Case c
                        Case "%"c : sb.Append(".*")
                        Case "_"c : sb.Append(".")
                        Case "["c
                            Dim j As Integer = p.IndexOf("]"c, i + 1)
                            If j < 0 Then
                                sb.Append("\[")
                            Else
                                Dim body As String = p.Substring(i + 1, j - i - 1)
                                Dim neg As Boolean = body.StartsWith("^")
                                If neg Then body = body.Substring(1)
                                sb.Append(If(neg, "[^", "[")).Append(body.Replace("\", "\\").Replace("[", "\[")).Append("]")
                                i = j
                            End If
                        Case Else : sb.Append(Regex.Escape(c.ToString()))
                    End Select
                    i += 1
                End While
                sb.Append("$")
                rx = New Regex(sb.ToString(), RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant)
                likeCache(key) = rx
            End If
        End SyncLock
        Return If(rx.IsMatch(Convert.ToString(value, CultureInfo.InvariantCulture)), 1L, 0L)
    End Function

    Function Str(v As Object) As String
        ' A float becomes text with all its round-trip digits here, so 1.23456789 stays
        ' "1.23456789", whereas SQL Server's default float-to-varchar conversion keeps at most six
        ' significant digits and gives "1.23457".
        If TypeOf v Is Double Then Return CDbl(v).ToString("R", CultureInfo.InvariantCulture)
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function

End Module

<SqliteFunction(Name:="getdate", Arguments:=0, FuncType:=FunctionType.Scalar)>
Friend Class FnGetDate
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        ' The current local time comes back as text in the DateText form, whereas SQL Server's
        ' GETDATE returns a datetime value.
        Return DateText(DateTime.Now)
    End Function
End Class

<SqliteFunction(Name:="year", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class FnYear
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime? = ToDate(args(0))
        If d Is Nothing Then Return DBNull.Value
        Return CLng(d.Value.Year)
    End Function
End Class

<SqliteFunction(Name:="month", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class FnMonth
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime? = ToDate(args(0))
        If d Is Nothing Then Return DBNull.Value
        Return CLng(d.Value.Month)
    End Function
End Class

<SqliteFunction(Name:="day", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class FnDay
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime? = ToDate(args(0))
        If d Is Nothing Then Return DBNull.Value
        Return CLng(d.Value.Day)
    End Function
End Class

<SqliteFunction(Name:="datepart", Arguments:=2, FuncType:=FunctionType.Scalar)>
Friend Class FnDatePart
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime? = ToDate(args(1))
        If d Is Nothing Then Return DBNull.Value
        Return DatePart(CStr(args(0)), d.Value)
    End Function
End Class

<SqliteFunction(Name:="datediff", Arguments:=3, FuncType:=FunctionType.Scalar)>
Friend Class FnDateDiff
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim a As DateTime? = ToDate(args(1)), b As DateTime? = ToDate(args(2))
        If a Is Nothing OrElse b Is Nothing Then Return DBNull.Value
        Return DateDiff(CStr(args(0)), a.Value, b.Value)
    End Function
End Class

<SqliteFunction(Name:="dateadd", Arguments:=3, FuncType:=FunctionType.Scalar)>
Friend Class FnDateAdd
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime? = ToDate(args(2))
        If d Is Nothing OrElse IsDBNull(args(1)) Then Return DBNull.Value
        Return DateText(DateAdd(CStr(args(0)), Convert.ToDouble(args(1), CultureInfo.InvariantCulture), d.Value))
    End Function
End Class

<SqliteFunction(Name:="todate", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class FnToDate
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime? = ToDate(args(0))
        If d Is Nothing Then
            If IsDBNull(args(0)) Then Return DBNull.Value
            Throw New ArgumentException("Conversion failed when converting date and/or time from character string.")
        End If
        Return DateText(d.Value)
    End Function
End Class

<SqliteFunction(Name:="today", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class FnToDay
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime? = ToDate(args(0))
        If d Is Nothing Then Return DBNull.Value
        Return DateText(d.Value.Date)
    End Function
End Class

' CONVERT(varchar, date, style) for the usual styles.
<SqliteFunction(Name:="convstyle", Arguments:=2, FuncType:=FunctionType.Scalar)>
Friend Class FnConvStyle
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsDBNull(args(0)) Then Return DBNull.Value
        Dim d As DateTime? = If(TypeOf args(0) Is String, ToDate(args(0)), Nothing)
        If d Is Nothing Then Return Str(args(0))
        Dim f As String
        Select Case CInt(args(1))
            Case 1 : f = "MM/dd/yy"
            Case 101 : f = "MM/dd/yyyy"
            Case 3 : f = "dd/MM/yy"
            Case 103 : f = "dd/MM/yyyy"
            Case 4 : f = "dd.MM.yy"
            Case 104 : f = "dd.MM.yyyy"
            Case 5 : f = "dd-MM-yy"
            Case 105 : f = "dd-MM-yyyy"
            Case 8, 108 : f = "HH:mm:ss"
            Case 12 : f = "yyMMdd"
            Case 112 : f = "yyyyMMdd"
            Case 20, 120 : f = "yyyy-MM-dd HH:mm:ss"
            Case 21, 121 : f = "yyyy-MM-dd HH:mm:ss.fff"
            Case 23 : f = "yyyy-MM-dd"
            Case 126 : f = "yyyy-MM-ddTHH:mm:ss.fff"
            ' Every other style number falls back to this format, whereas SQL Server rejects a
            ' style number it does not know with an error.
            Case Else : f = "MMM d yyyy h:mmtt"
        End Select
        Return d.Value.ToString(f, CultureInfo.InvariantCulture)
    End Function
End Class

<SqliteFunction(Name:="charindex", Arguments:=-1, FuncType:=FunctionType.Scalar)>
Friend Class FnCharIndex
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsDBNull(args(0)) OrElse IsDBNull(args(1)) Then Return DBNull.Value
        Dim start As Integer = 0
        If args.Length > 2 AndAlso Not IsDBNull(args(2)) Then start = Math.Max(0, CInt(args(2)) - 1)
        Dim s As String = Str(args(1))
        If start > s.Length Then Return 0L
        Return CLng(CultureInfo.InvariantCulture.CompareInfo.IndexOf(s, Str(args(0)), start, CompareOptions.IgnoreCase) + 1)
    End Function
End Class

<SqliteFunction(Name:="len", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class FnLen
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsDBNull(args(0)) Then Return DBNull.Value
        If TypeOf args(0) Is Byte() Then Return CLng(CType(args(0), Byte()).Length)
        Return CLng(Str(args(0)).TrimEnd(" "c).Length)
    End Function
End Class

<SqliteFunction(Name:="tleft", Arguments:=2, FuncType:=FunctionType.Scalar)>
Friend Class FnLeft
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsDBNull(args(0)) OrElse IsDBNull(args(1)) Then Return DBNull.Value
        Dim s As String = Str(args(0))
        ' A negative length is clamped to zero here and gives an empty string, whereas SQL
        ' Server's LEFT raises an invalid length error.
        Return s.Substring(0, Math.Max(0, Math.Min(s.Length, CInt(args(1)))))
    End Function
End Class

<SqliteFunction(Name:="tright", Arguments:=2, FuncType:=FunctionType.Scalar)>
Friend Class FnRight
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsDBNull(args(0)) OrElse IsDBNull(args(1)) Then Return DBNull.Value
        Dim s As String = Str(args(0))
        ' As in tleft, a negative length gives an empty string here, whereas SQL Server's RIGHT
        ' raises an invalid length error.
        Dim n As Integer = Math.Max(0, Math.Min(s.Length, CInt(args(1))))
        Return s.Substring(s.Length - n)
    End Function
End Class

<SqliteFunction(Name:="upper", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class FnUpper
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsDBNull(args(0)) Then Return DBNull.Value
        Return Str(args(0)).ToUpperInvariant()
    End Function
End Class

<SqliteFunction(Name:="lower", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class FnLower
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsDBNull(args(0)) Then Return DBNull.Value
        Return Str(args(0)).ToLowerInvariant()
    End Function
End Class

' SQLite calls like(pattern, value [, escape]) for "value LIKE pattern".
<SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)>
Friend Class FnLike2
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Return LikeMatch(args(0), args(1), Nothing)
    End Function
End Class

<SqliteFunction(Name:="like", Arguments:=3, FuncType:=FunctionType.Scalar)>
Friend Class FnLike3
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Return LikeMatch(args(0), args(1), args(2))
    End Function
End Class

' An object name as OBJECT_ID receives it, without brackets or schema.
<SqliteFunction(Name:="objname", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class FnObjName
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsDBNull(args(0)) Then Return DBNull.Value
        Dim s As String = Str(args(0)).Replace("[", "").Replace("]", "")
        Return s.Substring(s.LastIndexOf("."c) + 1)
    End Function
End Class

' Text compares without regard to case (and to trailing blanks), as SQL Server's default collation does.
<SqliteFunction(Name:="CI", FuncType:=FunctionType.Collation)>
Friend Class CollCI
    Inherits SqliteFunction
    Public Overrides Function Compare(param1 As String, param2 As String) As Integer
        Return CultureInfo.InvariantCulture.CompareInfo.Compare(param1.TrimEnd(" "c), param2.TrimEnd(" "c), CompareOptions.IgnoreCase)
    End Function
End Class
