' A stand-in for SQL Server for running and testing this program, not the real thing.
' This part gives SQLite the T-SQL functions the program's SQL calls, with SQL Server's
' meaning, over dates kept as 'yyyy-MM-dd HH:mm:ss.fff' text.
Imports System.Globalization
Imports Mono.Data.Sqlite

Public Module SqlFunctions
    Public Sub Register()
        For Each t In {GetType(FYear), GetType(FMonth), GetType(FDay), GetType(FDatePart), GetType(FDateDiff), GetType(FConvert), GetType(FRight), GetType(FLeft), GetType(FLen)}
            SqliteFunction.RegisterFunction(t)
        Next
    End Sub

    Public Function ToDate(v As Object, ByRef d As Date) As Boolean
        If TypeOf v Is Date Then d = v : Return True
        Return TypeOf v Is String AndAlso TryDate(v, d)
    End Function
    Public Function Txt(v As Object) As String
        If TypeOf v Is Double Then Return CDbl(v).ToString("R", CultureInfo.InvariantCulture)
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function

    Public Function TDatePart(part As String, v As Object) As Object
        Dim d As Date
        ' Text that is no date gives NULL in this stub, while SQL Server raises a conversion
        ' error.
        If Not ToDate(v, d) Then Return DBNull.Value
        Select Case part.ToLowerInvariant()
            Case "yy", "yyyy", "year" : Return CLng(d.Year)
            Case "qq", "q", "quarter" : Return CLng((d.Month - 1) \ 3 + 1)
            Case "mm", "m", "month" : Return CLng(d.Month)
            Case "dy", "y", "dayofyear" : Return CLng(d.DayOfYear)
            Case "dd", "d", "day" : Return CLng(d.Day)
            ' Sunday is always 1, as under SQL Server's default DATEFIRST 7, and any other
            ' DATEFIRST setting is ignored.
            Case "dw", "w", "weekday" : Return CLng(d.DayOfWeek) + 1
            Case "hh", "hour" : Return CLng(d.Hour)
            Case "mi", "n", "minute" : Return CLng(d.Minute)
            Case "ss", "s", "second" : Return CLng(d.Second)
            Case "ms", "millisecond" : Return CLng(d.Millisecond)
        End Select
        Throw New ArgumentException("DATEPART: unknown part " & part)
    End Function

    ' SQL Server counts the boundaries of the unit crossed between a and b.
    Public Function TDateDiff(part As String, va As Object, vb As Object) As Object
        Dim a, b As Date
        If Not ToDate(va, a) OrElse Not ToDate(vb, b) Then Return DBNull.Value
        Select Case part.ToLowerInvariant()
            Case "yy", "yyyy", "year" : Return CLng(b.Year - a.Year)
            Case "qq", "q", "quarter" : Return CLng((b.Year * 4 + (b.Month - 1) \ 3) - (a.Year * 4 + (a.Month - 1) \ 3))
            Case "mm", "m", "month" : Return CLng((b.Year * 12 + b.Month) - (a.Year * 12 + a.Month))
            Case "dd", "d", "day", "dy", "y", "dayofyear" : Return CLng((b.Date - a.Date).Days)
            Case "wk", "ww", "week" : Return CLng(((b.Date - New Date(1900, 1, 7)).Days \ 7) - ((a.Date - New Date(1900, 1, 7)).Days \ 7))
            ' These counts are Long with no overflow check, unlike SQL Server, which returns int
            ' and raises an error past its range.
            Case "hh", "hour" : Return b.Ticks \ TimeSpan.TicksPerHour - a.Ticks \ TimeSpan.TicksPerHour
            Case "mi", "n", "minute" : Return b.Ticks \ TimeSpan.TicksPerMinute - a.Ticks \ TimeSpan.TicksPerMinute
            Case "ss", "s", "second" : Return b.Ticks \ TimeSpan.TicksPerSecond - a.Ticks \ TimeSpan.TicksPerSecond
            Case "ms", "millisecond" : Return b.Ticks \ TimeSpan.TicksPerMillisecond - a.Ticks \ TimeSpan.TicksPerMillisecond
        End Select
        Throw New ArgumentException("DATEDIFF: unknown part " & part)
    End Function

    ' CONVERT('VARCHAR(10)', x): the type comes as a string (see TSql.Functions).
    Public Function ConvertTo(typ As String, v As Object) As Object
        If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
        Dim t = typ.ToLowerInvariant(), p = t.IndexOf("("c), bas = If(p < 0, t, t.Substring(0, p)).Trim()
        If bas.Contains("char") OrElse bas.Contains("text") Then
            Dim s = Txt(v), n = 0
            ' With no length nothing is cut, while SQL Server's CONVERT to varchar without a
            ' length cuts at 30 characters.
            If p > 0 AndAlso Integer.TryParse(t.Substring(p + 1).TrimEnd(")"c), n) AndAlso s.Length > n Then s = s.Substring(0, n)
            Return s
        End If
        If bas.Contains("date") Then
            Dim d As Date
            If Not ToDate(v, d) Then Return DBNull.Value
            Return FmtDate(If(bas = "date", d.Date, d))
        End If
        Dim x As Double
        If Not Double.TryParse(Txt(v), NumberStyles.Float, CultureInfo.InvariantCulture, x) Then Throw New InvalidCastException("Conversion failed when converting '" & Txt(v) & "' to " & typ)
        ' Text such as '3.5' becomes 3 here, where SQL Server fails the conversion to int, and bit
        ' keeps 2 where SQL Server gives 1.
        If bas.Contains("int") OrElse bas = "bit" Then Return CLng(Math.Truncate(x))
        If (bas = "decimal" OrElse bas = "numeric") AndAlso t.Contains(",") Then Return Math.Round(x, CInt(t.Substring(t.IndexOf(","c) + 1).TrimEnd(")"c)))
        Return x
    End Function
End Module

<SqliteFunction(Name:="YEAR", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FYear : Inherits SqliteFunction
    Public Overrides Function Invoke(a() As Object) As Object
        Return TDatePart("year", a(0))
    End Function
End Class
<SqliteFunction(Name:="MONTH", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FMonth : Inherits SqliteFunction
    Public Overrides Function Invoke(a() As Object) As Object
        Return TDatePart("month", a(0))
    End Function
End Class
<SqliteFunction(Name:="DAY", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FDay : Inherits SqliteFunction
    Public Overrides Function Invoke(a() As Object) As Object
        Return TDatePart("day", a(0))
    End Function
End Class
<SqliteFunction(Name:="DATEPART", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FDatePart : Inherits SqliteFunction
    Public Overrides Function Invoke(a() As Object) As Object
        Return TDatePart(Txt(a(0)), a(1))
    End Function
End Class
<SqliteFunction(Name:="DATEDIFF", Arguments:=3, FuncType:=FunctionType.Scalar)>
Public Class FDateDiff : Inherits SqliteFunction
    Public Overrides Function Invoke(a() As Object) As Object
        Return TDateDiff(Txt(a(0)), a(1), a(2))
    End Function
End Class
<SqliteFunction(Name:="CONVERT", Arguments:=-1, FuncType:=FunctionType.Scalar)>
Public Class FConvert : Inherits SqliteFunction
    Public Overrides Function Invoke(a() As Object) As Object
        ' Any third style argument is ignored, unlike SQL Server, which formats the value by it.
        Return ConvertTo(Txt(a(0)), a(1))
    End Function
End Class
<SqliteFunction(Name:="STRRIGHT", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FRight : Inherits SqliteFunction
    Public Overrides Function Invoke(a() As Object) As Object
        If IsDBNull(a(0)) OrElse IsDBNull(a(1)) Then Return DBNull.Value
        Dim s = Txt(a(0)), n = Math.Max(0, CInt(a(1)))
        Return If(n >= s.Length, s, s.Substring(s.Length - n))
    End Function
End Class
<SqliteFunction(Name:="STRLEFT", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FLeft : Inherits SqliteFunction
    Public Overrides Function Invoke(a() As Object) As Object
        If IsDBNull(a(0)) OrElse IsDBNull(a(1)) Then Return DBNull.Value
        Dim s = Txt(a(0)), n = Math.Max(0, CInt(a(1)))
        Return If(n >= s.Length, s, s.Substring(0, n))
    End Function
End Class
<SqliteFunction(Name:="LEN", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FLen : Inherits SqliteFunction
    Public Overrides Function Invoke(a() As Object) As Object
        If IsDBNull(a(0)) Then Return DBNull.Value
        Return CLng(Txt(a(0)).TrimEnd(" "c).Length)
    End Function
End Class
