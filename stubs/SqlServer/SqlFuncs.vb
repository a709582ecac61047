' Stand-in for SQL Server for this project's development and tests (not shipped with the program).
' SQL Server behaviour that SQLite lacks, registered on every SQLite connection: a case-insensitive
' Turkish collation, SQL Server's LIKE, and the date/convert functions the translator emits.
' Dates are stored as text 'yyyy-MM-dd HH:mm:ss' (date columns at 00:00:00), times as 'HH:mm:ss'.

Public Module SqlFuncs
    ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    ReadOnly Base1900 As New DateTime(1900, 1, 1)
    ReadOnly MonthsTr As String() = {"Ocak", "Şubat", "Mart", "Nisan", "Mayıs", "Haziran", "Temmuz", "Ağustos", "Eylül", "Ekim", "Kasım", "Aralık"}
    ReadOnly DaysTr As String() = {"Pazar", "Pazartesi", "Salı", "Çarşamba", "Perşembe", "Cuma", "Cumartesi"}
    ReadOnly ReIso As New Regex("^\s*(\d{4})-(\d{1,2})-(\d{1,2})(?:[ T](\d{1,2}):(\d{2})(?::(\d{2})(?:\.(\d+))?)?)?\s*$")
    ReadOnly ReDmy As New Regex("^\s*(\d{1,2})([./-])(\d{1,2})\2(\d{4})(?:\s+(\d{1,2}):(\d{2})(?::(\d{2})(?:\.(\d+))?)?)?\s*$")
    ReadOnly ReTime As New Regex("^\s*(\d{1,2}):(\d{2})(?::(\d{2})(?:\.(\d+))?)?\s*$")
    ReadOnly ReYmd8 As New Regex("^\s*(\d{4})(\d{2})(\d{2})\s*$")

    Public Sub Register(c As SqliteConnection, s As Session)
        c.CreateCollation("TRCI", Function(a As String, b As String) TrCompare(a, b))
        c.CreateFunction("like", Function(p As Object, v As Object) LikeOp(p, v, Nothing), True)
        c.CreateFunction("like", Function(p As Object, v As Object, e As Object) LikeOp(p, v, e), True)
        ' SCOPE_IDENTITY(): the identity made by the last INSERT of this batch, NULL when there was none
        c.CreateFunction("scope_identity", Function() If(s.InsertedInBatch, CObj(SQLitePCL.raw.sqlite3_last_insert_rowid(c.Handle)), Nothing), False)
        c.CreateFunction("tsql_date", Function(x As Object) AsStored(x, "date"), True)
        c.CreateFunction("tsql_datetime", Function(x As Object) AsStored(x, "datetime"), True)
        c.CreateFunction("tsql_time", Function(x As Object) AsStored(x, "time"), True)
        c.CreateFunction("tsql_str", Function(x As Object, style As Object, len As Object) ToStr(x, style, len), True)
        c.CreateFunction("tsql_dateadd", Function(p As String, n As Object, d As Object) DateAdd(p, n, d), True)
        c.CreateFunction("tsql_datediff", Function(p As String, a As Object, b As Object) DateDiff(p, a, b), True)
        c.CreateFunction("tsql_datepart", Function(p As String, d As Object) DatePart(p, d), True)
        c.CreateFunction("tsql_datename", Function(p As String, d As Object) DateName(p, d, s.Language), False)
        c.CreateFunction("tsql_len", Function(x As Object) If(IsNull(x), Nothing, CObj(CLng(Txt(x).TrimEnd(" "c).Length))), True)
    End Sub

    Public Function IsNull(x As Object) As Boolean
        Return x Is Nothing OrElse TypeOf x Is DBNull
    End Function

    Public Function Txt(x As Object) As String
        If TypeOf x Is Double Then Return CDbl(x).ToString("R", Inv)
        If TypeOf x Is Byte() Then Return Encoding.UTF8.GetString(CType(x, Byte()))
        Return Convert.ToString(x, Inv)
    End Function

    ' ---- collation and LIKE: case-insensitive, Turkish letters folded and ordered, trailing blanks ignored ----
    Function Fold(c As Char) As Char
        If c = "I"c Then Return "ı"c
        If c = "İ"c Then Return "i"c
        Return Char.ToLowerInvariant(c)
    End Function

    Function Weight(c As Char) As Integer
        Select Case c
            Case "ç"c : Return AscW("c"c) * 4 + 1
            Case "ğ"c : Return AscW("g"c) * 4 + 1
            Case "ı"c : Return AscW("i"c) * 4 - 1
            Case "ö"c : Return AscW("o"c) * 4 + 1
            Case "ş"c : Return AscW("s"c) * 4 + 1
            Case "ü"c : Return AscW("u"c) * 4 + 1
        End Select
        Return AscW(c) * 4
    End Function

    Public Function TrCompare(a As String, b As String) As Integer
        a = a.TrimEnd(" "c) : b = b.TrimEnd(" "c)
        Dim n = Math.Min(a.Length, b.Length)
        For i = 0 To n - 1
            Dim d = Weight(Fold(a(i))) - Weight(Fold(b(i)))
            If d <> 0 Then Return d
        Next
        Return a.Length - b.Length
    End Function

    ReadOnly LikeCache As New System.Collections.Concurrent.ConcurrentDictionary(Of String, Regex)

    Function LikeOp(p As Object, v As Object, esc As Object) As Object
        If IsNull(p) OrElse IsNull(v) Then Return Nothing
        Dim pat = FoldStr(Txt(p))
        Dim e = If(IsNull(esc), "", Txt(esc))
        Dim re = LikeCache.GetOrAdd(e & ChrW(0) & pat, Function(k) New Regex(LikeToRegex(pat, e), RegexOptions.Singleline))
        Return If(re.IsMatch(FoldStr(Txt(v))), 1L, 0L)
    End Function

    Function FoldStr(s As String) As String
        Dim ch = s.ToCharArray()
        For i = 0 To ch.Length - 1 : ch(i) = Fold(ch(i)) : Next
        Return New String(ch)
    End Function

    Function LikeToRegex(p As String, esc As String) As String
        Dim sb As New StringBuilder("^")
        Dim i = 0
        While i < p.Length
            Dim c = p(i)
            If esc <> "" AndAlso c = esc(0) AndAlso i + 1 < p.Length Then
                sb.Append(Regex.Escape(p(i + 1).ToString())) : i += 2 : Continue While
            End If
            Select Case c
                Case "%"c : sb.Append(".*")
                Case "_"c : sb.Append(".")
                Case "["c
                    Dim e = p.IndexOf("]"c, i + 1)
                    If e < 0 Then
                        sb.Append("\[")
                    Else
                        Dim body = p.Substring(i + 1, e - i - 1)
                        Dim neg = body.StartsWith("^")
                        If neg Then body = body.Substring(1)
                        sb.Append("[" & If(neg, "^", "") & body.Replace("\", "\\").Replace("[", "\[") & "]")
                        i = e
                    End If
                Case Else : sb.Append(Regex.Escape(c.ToString()))
            End Select
            i += 1
        End While
        Return sb.Append(" *$").ToString()
    End Function

    ' ---- dates ----
    ''' <summary>Reads a stored or typed date/time; numbers count days from 1900-01-01 as in SQL Server.</summary>
    Public Function ToDate(x As Object, Optional dmy As Boolean = True) As DateTime?
        If IsNull(x) Then Return Nothing
        If TypeOf x Is DateTime Then Return CDate(x)
        If TypeOf x Is TimeSpan Then Return Base1900 + CType(x, TimeSpan)
        If TypeOf x Is Long OrElse TypeOf x Is Double OrElse TypeOf x Is Integer Then Return Base1900.AddDays(CDbl(x))
        Dim s = Txt(x)
        If s.Trim() = "" Then Return Base1900
        Try
            Dim m = ReIso.Match(s)
            ' The yyyy-MM-dd form is always read as year-month-day here, whatever Dmy says. For
            ' datetime, SQL Server reads that form as year-day-month under DATEFORMAT dmy.
            If m.Success Then Return Build(m.Groups(1).Value, m.Groups(2).Value, m.Groups(3).Value, m.Groups(4).Value, m.Groups(5).Value, m.Groups(6).Value, m.Groups(7).Value)
            m = ReDmy.Match(s)
            If m.Success Then
                If dmy Then Return Build(m.Groups(4).Value, m.Groups(3).Value, m.Groups(1).Value, m.Groups(5).Value, m.Groups(6).Value, m.Groups(7).Value, m.Groups(8).Value)
                Return Build(m.Groups(4).Value, m.Groups(1).Value, m.Groups(3).Value, m.Groups(5).Value, m.Groups(6).Value, m.Groups(7).Value, m.Groups(8).Value)
            End If
            m = ReTime.Match(s)
            If m.Success Then Return Build("1900", "1", "1", m.Groups(1).Value, m.Groups(2).Value, m.Groups(3).Value, m.Groups(4).Value)
            m = ReYmd8.Match(s)
            If m.Success Then Return Build(m.Groups(1).Value, m.Groups(2).Value, m.Groups(3).Value, "", "", "", "")
        Catch ex As ArgumentOutOfRangeException
        End Try
        Return Nothing
    End Function

    Function Build(y$, mo$, d$, h$, mi$, s$, frac$) As DateTime
        Dim r As New DateTime(CInt(y), CInt(mo), CInt(d), If(h = "", 0, CInt(h)), If(mi = "", 0, CInt(mi)), If(s = "", 0, CInt(s)))
        If frac <> "" Then r = r.AddTicks(CLng(Math.Round(Double.Parse("0." & frac, Inv) * TimeSpan.TicksPerSecond)))
        Return r
    End Function

    Public Function Stored(d As DateTime, kind As String) As String
        Select Case kind
            Case "date" : Return d.ToString("yyyy-MM-dd 00:00:00", Inv)
            Case "time" : Return d.ToString("HH:mm:ss", Inv)
        End Select
        ' Fractional seconds that Build adds are dropped from the stored text. SQL Server's
        ' datetime keeps them to about 3 ms.
        Return d.ToString("yyyy-MM-dd HH:mm:ss", Inv)
    End Function

    ''' <summary>CONVERT to date/datetime/time; text that is no date fails as in SQL Server.</summary>
    Function AsStored(x As Object, kind As String) As Object
        If IsNull(x) Then Return Nothing
        ' ToDate runs with its default dmy, so CONVERT always reads dotted or slashed dates as
        ' day-month-year, whatever the session's DATEFORMAT or LANGUAGE. SQL Server follows those
        ' settings.
        Dim d = ToDate(x)
        If Not d.HasValue Then Throw New Exception("Conversion failed when converting date and/or time from character string.")
        Return Stored(d.Value, kind)
    End Function

    ''' <summary>Text that reads as a date (dd.MM.yyyy [HH:mm[:ss]], yyyy-MM-dd[ HH:mm:ss]) in the stored form; other text unchanged.</summary>
    Public Function DateText(s As String, dmy As Boolean) As String
        If s Is Nothing OrElse s.Length < 4 OrElse s.Length > 30 OrElse Not Char.IsDigit(s.Trim()(0)) Then Return s
        If Not (ReIso.IsMatch(s) OrElse ReDmy.IsMatch(s)) Then Return s
        Dim d = ToDate(s, dmy)
        Return If(d.HasValue, Stored(d.Value, "datetime"), s)
    End Function

    Function ToStr(x As Object, style As Object, len As Object) As Object
        If IsNull(x) Then Return Nothing
        Dim s = Txt(x)
        If Not IsNull(style) Then
            Dim d = ToDate(x)
            If d.HasValue AndAlso TypeOf x Is String Then
                ' Styles not listed here, such as 105 or 126, leave the text unchanged. SQL Server
                ' formats every valid style.
                Select Case CInt(style)
                    Case 104, 4 : s = d.Value.ToString("dd.MM.yyyy", Inv)
                    Case 103, 3 : s = d.Value.ToString("dd/MM/yyyy", Inv)
                    Case 101, 1 : s = d.Value.ToString("MM/dd/yyyy", Inv)
                    Case 108, 8 : s = d.Value.ToString("HH:mm:ss", Inv)
                    Case 112 : s = d.Value.ToString("yyyyMMdd", Inv)
                    Case 120, 20, 23 : s = d.Value.ToString(If(CInt(style) = 23, "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"), Inv)
                End Select
            End If
        End If
        Dim n = CInt(len)
        If n > 0 AndAlso s.Length > n Then s = s.Substring(0, n)
        Return s
    End Function

    Function PartCode(p As String) As String
        Select Case p.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return "y"
            Case "quarter", "qq", "q" : Return "q"
            Case "month", "mm", "m" : Return "m"
            Case "dayofyear", "dy", "y" : Return "dy"
            Case "day", "dd", "d" : Return "d"
            Case "week", "wk", "ww" : Return "w"
            Case "weekday", "dw" : Return "dw"
            Case "hour", "hh" : Return "h"
            Case "minute", "mi", "n" : Return "mi"
            Case "second", "ss", "s" : Return "s"
        End Select
        Throw New Exception("'" & p & "' is not a recognized datepart option.")
    End Function

    Function DateAdd(p As String, n As Object, d As Object) As Object
        Dim x = ToDate(d)
        If Not x.HasValue OrElse IsNull(n) Then Return Nothing
        Dim k = CInt(Math.Truncate(CDbl(n)))
        Dim r As DateTime
        Select Case PartCode(p)
            Case "y" : r = x.Value.AddYears(k)
            Case "q" : r = x.Value.AddMonths(3 * k)
            Case "m" : r = x.Value.AddMonths(k)
            Case "d", "dy", "dw" : r = x.Value.AddDays(k)
            Case "w" : r = x.Value.AddDays(7 * k)
            Case "h" : r = x.Value.AddHours(k)
            Case "mi" : r = x.Value.AddMinutes(k)
            Case Else : r = x.Value.AddSeconds(k)
        End Select
        ' The result is always in datetime form. SQL Server's DATEADD returns the type of its date
        ' argument, so a date or time input would stay a date or time.
        Return Stored(r, "datetime")
    End Function

    Function DateDiff(p As String, a As Object, b As Object) As Object
        Dim x = ToDate(a), y = ToDate(b)
        If Not x.HasValue OrElse Not y.HasValue Then Return Nothing
        Dim u = x.Value, v = y.Value
        Select Case PartCode(p)
            Case "y" : Return CLng(v.Year - u.Year)
            Case "q" : Return CLng((v.Year - u.Year) * 4 + (v.Month - 1) \ 3 - (u.Month - 1) \ 3)
            Case "m" : Return CLng((v.Year - u.Year) * 12 + v.Month - u.Month)
            Case "d", "dy", "dw" : Return CLng((v.Date - u.Date).TotalDays)
            Case "w" : Return CLng((v.Date.AddDays(-CInt(v.DayOfWeek)) - u.Date.AddDays(-CInt(u.DayOfWeek))).TotalDays / 7)
            Case "h" : Return CLng(Math.Floor((v - u.Date.AddHours(u.Hour)).TotalHours))
            Case "mi" : Return CLng(Math.Floor((New DateTime(v.Year, v.Month, v.Day, v.Hour, v.Minute, 0) - New DateTime(u.Year, u.Month, u.Day, u.Hour, u.Minute, 0)).TotalMinutes))
            Case Else : Return CLng(Math.Floor((v.AddTicks(-(v.Ticks Mod TimeSpan.TicksPerSecond)) - u.AddTicks(-(u.Ticks Mod TimeSpan.TicksPerSecond))).TotalSeconds))
        End Select
    End Function

    Function DatePart(p As String, d As Object) As Object
        Dim x = ToDate(d)
        If Not x.HasValue Then Return Nothing
        Dim v = x.Value
        Select Case PartCode(p)
            Case "y" : Return CLng(v.Year)
            Case "q" : Return CLng((v.Month - 1) \ 3 + 1)
            Case "m" : Return CLng(v.Month)
            Case "dy" : Return CLng(v.DayOfYear)
            Case "d" : Return CLng(v.Day)
            ' Weeks always start on Sunday, and dw counts Sunday as 1. SQL Server uses DATEFIRST
            ' for both, and SET LANGUAGE can change it.
            Case "w" : Return CLng(CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(v, CalendarWeekRule.FirstDay, DayOfWeek.Sunday))
            Case "dw" : Return CLng(CInt(v.DayOfWeek) + 1)
            Case "h" : Return CLng(v.Hour)
            Case "mi" : Return CLng(v.Minute)
            Case Else : Return CLng(v.Second)
        End Select
    End Function

    Function DateName(p As String, d As Object, language As String) As Object
        Dim x = ToDate(d)
        If Not x.HasValue Then Return Nothing
        Dim tr = language.StartsWith("turk", StringComparison.OrdinalIgnoreCase) OrElse language.StartsWith("türk", StringComparison.OrdinalIgnoreCase)
        Select Case PartCode(p)
            ' Every language other than Turkish gets English month and day names. SQL Server uses
            ' the names of the session language.
            Case "m" : Return If(tr, MonthsTr(x.Value.Month - 1), x.Value.ToString("MMMM", Inv))
            Case "dw" : Return If(tr, DaysTr(CInt(x.Value.DayOfWeek)), x.Value.DayOfWeek.ToString())
        End Select
        Return Txt(DatePart(p, d))
    End Function
End Module
