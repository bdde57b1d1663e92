' A stand-in for SQL Server for running and testing this program, not the real thing.
' This part turns the T-SQL that the program and its schema send into SQLite SQL: it cuts a
' batch into statements and rewrites only the shapes the program uses.
Imports System.Globalization
Imports System.Text

Public Class Tok
    Public K As Char   ' W word, V @variable, S string literal, Q quoted name, N number, P punctuation
    Public T As String ' the text as SQLite gets it
    Sub New(k As Char, t As String)
        Me.K = k : Me.T = t
    End Sub
    Function U() As String
        Return T.ToUpperInvariant()
    End Function
    Function Eq(s As String) As Boolean
        Return (K = "W"c OrElse K = "P"c) AndAlso String.Equals(T, s, StringComparison.OrdinalIgnoreCase)
    End Function
End Class

Public Module TSql
    Private ReadOnly IC As StringComparer = StringComparer.OrdinalIgnoreCase
    ' Column names that are of a character type in every table that has them (learnt from
    ' CREATE TABLE): "+" next to one of them joins strings.
    Public StringColumns As New HashSet(Of String)(IC)
    Private ReadOnly CharCols As New HashSet(Of String)(IC), OtherCols As New HashSet(Of String)(IC)
    Private ReadOnly Starters As New HashSet(Of String)(IC) From {"INSERT", "UPDATE", "DELETE", "EXEC", "EXECUTE", "DECLARE", "TRUNCATE", "CREATE", "DROP", "ALTER", "PRINT", "IF", "WHILE", "RETURN", "SET", "SELECT"}
    Private ReadOnly Bounds As New HashSet(Of String)(IC) From {"SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "ON", "SET", "AS", "WHEN", "THEN", "ELSE", "END", "CASE", "IS", "IN", "LIKE", "BETWEEN", "ORDER", "GROUP", "BY", "HAVING", "UNION", "ALL", "JOIN", "LEFT", "RIGHT", "INNER", "OUTER", "CROSS", "FULL", "VALUES", "INTO", "DISTINCT", "LIMIT", "ASC", "DESC", "EXISTS", "UPDATE", "DELETE", "INSERT"}
    Private ReadOnly StrFuncs As New HashSet(Of String)(IC) From {"SUBSTRING", "SUBSTR", "STRLEFT", "STRRIGHT", "UPPER", "LOWER", "LTRIM", "RTRIM", "TRIM", "REPLACE"}
    Private ReadOnly Breaks As String() = {",", "=", "<", ">", "<=", ">=", "<>", "!=", ";"}
    Private ReadOnly JoinWords As New HashSet(Of String)(IC) From {"JOIN", "LEFT", "RIGHT", "INNER", "OUTER", "CROSS", "FULL"}
    Private ReadOnly DateForms As String() = {"yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd",
        "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss", "M/d/yyyy h:mm:ss tt", "M/d/yyyy h:mm tt", "M/d/yyyy H:mm:ss", "M/d/yyyy"}

    ' ---- dates: one sortable text form for every datetime value ----
    Public Function TryDate(s As String, ByRef d As Date) As Boolean
        ' Unseparated 'yyyyMMdd' text is not in DateForms, so it is not taken as a date here,
        ' though SQL Server reads it as one under any language or date format setting.
        Return s IsNot Nothing AndAlso s.Length >= 8 AndAlso Date.TryParseExact(s.Trim(), DateForms, CultureInfo.InvariantCulture, DateTimeStyles.None, d)
    End Function
    Public Function FmtDate(d As Date) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function

    ' ---- tokens ----
    Public Function Lex(s As String) As List(Of Tok)
        Dim r As New List(Of Tok), i = 0, n = s.Length
        While i < n
            Dim c = s(i), nx = If(i + 1 < n, s(i + 1), ChrW(0))
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso nx = "-"c Then
                While i < n AndAlso s(i) <> ChrW(10) : i += 1 : End While
            ElseIf c = "/"c AndAlso nx = "*"c Then
                Dim e = s.IndexOf("*/", i + 2) : i = If(e < 0, n, e + 2)
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso nx = "'"c) Then
                If c <> "'"c Then i += 1
                Dim sb As New StringBuilder : i += 1
                While i < n
                    If s(i) = "'"c Then
                        If i + 1 < n AndAlso s(i + 1) = "'"c Then
                            sb.Append("'"c) : i += 2 : Continue While
                        End If
                        i += 1 : Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                r.Add(Str(sb.ToString()))
            ElseIf c = "["c OrElse c = """"c Then
                Dim close = If(c = "["c, "]"c, """"c), sb As New StringBuilder : i += 1
                While i < n
                    If s(i) = close Then
                        If i + 1 < n AndAlso s(i + 1) = close Then
                            sb.Append(close) : i += 2 : Continue While
                        End If
                        i += 1 : Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                r.Add(Name(sb.ToString()))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                Dim st = i
                While i < n AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c OrElse ((s(i) = "e"c OrElse s(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(s(i + 1)) OrElse s(i + 1) = "-"c OrElse s(i + 1) = "+"c)))
                    If s(i) = "e"c OrElse s(i) = "E"c Then i += 1
                    i += 1
                End While
                r.Add(New Tok("N"c, s.Substring(st, i - st)))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                Dim st = i
                While i < n AndAlso (Char.IsLetterOrDigit(s(i)) OrElse "_@#$".IndexOf(s(i)) >= 0) : i += 1 : End While
                r.Add(New Tok(If(c = "@"c, "V"c, "W"c), s.Substring(st, i - st)))
            Else
                Dim two = If(i + 1 < n, s.Substring(i, 2), "")
                If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" OrElse two = "||" Then
                    r.Add(New Tok("P"c, two)) : i += 2
                Else
                    r.Add(New Tok("P"c, c.ToString())) : i += 1
                End If
            End If
        End While
        Return r
    End Function

    Public Function Str(s As String) As Tok
        Return New Tok("S"c, "'" & s.Replace("'", "''") & "'")
    End Function
    Public Function Name(s As String) As Tok
        Return New Tok("Q"c, """" & s.Replace("""", """""") & """")
    End Function
    ' The bare text of a name or string token.
    Public Function Bare(t As Tok) As String
        If t.K = "Q"c Then Return t.T.Substring(1, t.T.Length - 2).Replace("""""", """")
        If t.K = "S"c Then Return t.T.Substring(1, t.T.Length - 2).Replace("''", "'")
        Return t.T
    End Function
    ' A value as a SQL literal token.
    Public Function Lit(v As Object) As Tok
        If v Is Nothing OrElse IsDBNull(v) Then Return New Tok("W"c, "NULL")
        If TypeOf v Is Date Then Return Str(FmtDate(v))
        If TypeOf v Is Boolean Then Return New Tok("N"c, If(v, "1", "0"))
        If TypeOf v Is String OrElse TypeOf v Is Guid OrElse TypeOf v Is TimeSpan Then Return Str(v.ToString())
        If TypeOf v Is Byte() Then Return New Tok("S"c, "X'" & BitConverter.ToString(v).Replace("-", "") & "'")
        Return New Tok("N"c, Convert.ToString(v, CultureInfo.InvariantCulture))
    End Function

    Public Function Render(t As List(Of Tok)) As String
        Dim sb As New StringBuilder
        For i = 0 To t.Count - 1
            If i > 0 Then
                Dim p = t(i - 1), c = t(i)
                If Not ((p.K = "P"c AndAlso (p.T = "(" OrElse p.T = ".")) OrElse (c.K = "P"c AndAlso (c.T = ")" OrElse c.T = "," OrElse c.T = "." OrElse (c.T = "(" AndAlso p.K = "W"c)))) Then sb.Append(" "c)
            End If
            sb.Append(t(i).T)
        Next
        Return sb.ToString()
    End Function

    ' Index of the word w at the depth of position [from], or -1.
    Private Function TopIndex(t As List(Of Tok), w As String, from As Integer, Optional upto As Integer = -1) As Integer
        Dim d = 0
        For i = from To If(upto < 0, t.Count, upto) - 1
            If t(i).Eq("(") Then d += 1
            If t(i).Eq(")") Then d -= 1
            If d = 0 AndAlso t(i).Eq(w) Then Return i
        Next
        Return -1
    End Function
    ' Index of the ")" that closes the "(" at [open].
    Private Function Closing(t As List(Of Tok), open As Integer) As Integer
        Dim d = 0
        For i = open To t.Count - 1
            If t(i).Eq("(") Then d += 1
            If t(i).Eq(")") Then d -= 1
            If d = 0 Then Return i
        Next
        Return t.Count - 1
    End Function
    ' Parts of t(a..b-1) between depth-0 commas.
    Public Function SplitCommas(t As List(Of Tok), a As Integer, b As Integer) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok)), cur As New List(Of Tok), d = 0
        For i = a To b - 1
            If t(i).Eq("(") Then d += 1
            If t(i).Eq(")") Then d -= 1
            If d = 0 AndAlso t(i).Eq(",") Then
                r.Add(cur) : cur = New List(Of Tok)
            Else
                cur.Add(t(i))
            End If
        Next
        If cur.Count > 0 OrElse r.Count > 0 Then r.Add(cur)
        Return r
    End Function

    ' ---- a batch into statements: at ";" or at a keyword that starts a new statement ----
    Public Function SplitBatch(t As List(Of Tok)) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok)), cur As New List(Of Tok), d = 0
        Dim hasSet = False, hasSelect = False
        For i = 0 To t.Count - 1
            Dim x = t(i)
            If d = 0 AndAlso x.Eq(";") Then
                If cur.Count > 0 Then r.Add(cur)
                cur = New List(Of Tok) : hasSet = False : hasSelect = False : Continue For
            End If
            If d = 0 AndAlso x.K = "W"c AndAlso cur.Count > 0 AndAlso Starters.Contains(x.T) Then
                Dim first = cur(0).U, prev = cur(cur.Count - 1), isNew = Not (prev.Eq("ON") AndAlso (x.Eq("DELETE") OrElse x.Eq("UPDATE")))
                If x.Eq("SET") Then isNew = isNew AndAlso Not (first = "UPDATE" AndAlso Not hasSet)
                If x.Eq("SELECT") Then
                    If prev.Eq("UNION") OrElse prev.Eq("ALL") OrElse prev.Eq("EXCEPT") OrElse prev.Eq("INTERSECT") Then isNew = False
                    If (first = "INSERT" OrElse first = "CREATE" OrElse first = "ALTER" OrElse first = "WITH") AndAlso Not hasSelect Then isNew = False
                End If
                If isNew Then
                    r.Add(cur) : cur = New List(Of Tok) : hasSet = False : hasSelect = False
                End If
            End If
            If x.Eq("(") Then d += 1
            If x.Eq(")") Then d -= 1
            If d = 0 AndAlso x.Eq("SET") Then hasSet = True
            If d = 0 AndAlso (x.Eq("SELECT") OrElse x.Eq("VALUES")) Then hasSelect = True
            cur.Add(x)
        Next
        If cur.Count > 0 Then r.Add(cur)
        Return r
    End Function

    ' Drops the "dbo." before names.
    Public Sub StripDbo(t As List(Of Tok))
        For i = t.Count - 2 To 0 Step -1
            If (t(i).K = "W"c OrElse t(i).K = "Q"c) AndAlso Bare(t(i)).Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso t(i + 1).Eq(".") Then t.RemoveRange(i, 2)
        Next
    End Sub

    ' Puts @name tokens' values in their place.
    Public Function Subst(t As List(Of Tok), args As Dictionary(Of String, List(Of Tok))) As List(Of Tok)
        Dim r As New List(Of Tok)
        For Each x In t
            Dim v As List(Of Tok) = Nothing
            If x.K = "V"c AndAlso args.TryGetValue(x.T, v) Then r.AddRange(v) Else r.Add(x)
        Next
        Return r
    End Function

    ' ---- one statement from T-SQL to SQLite ----
    Public Function Translate(st As List(Of Tok)) As String
        Dim t As New List(Of Tok)(st)
        StripDbo(t)
        If t.Count > 2 AndAlso t(0).Eq("CREATE") AndAlso t(1).Eq("TABLE") Then Return CreateTable(t)
        Functions(t) : TopToLimit(t) : Concat(t)
        For i = 0 To t.Count - 1
            Dim d As Date
            ' Every string literal that parses as a date is rewritten, so a bare 'yyyy-MM-dd'
            ' literal comes back with " 00:00:00.000" added, while SQL Server returns a string
            ' literal as written.
            If t(i).K = "S"c AndAlso TryDate(Bare(t(i)), d) Then t(i) = Str(FmtDate(d))
        Next
        If t(0).Eq("UPDATE") Then t = UpdateFrom(t)
        If t(0).Eq("INSERT") Then InsertColumns(t)
        If t(0).Eq("CREATE") Then t.RemoveAll(Function(x) x.Eq("CLUSTERED") OrElse x.Eq("NONCLUSTERED"))
        Return Render(t)
    End Function

    ' DATEPART(hh, x) and DATEDIFF(minute, a, b) get their first argument as a string, CONVERT
    ' its type, for the functions of the same name in Functions.vb; ISNULL is IFNULL; GETDATE()
    ' is the local time in the sortable form.
    Private Sub Functions(t As List(Of Tok))
        For i = t.Count - 2 To 0 Step -1
            If t(i).K <> "W"c OrElse Not t(i + 1).Eq("(") Then Continue For
            Select Case t(i).U
                Case "ISNULL"
                    ' IFNULL keeps the type of whichever argument it returns, whereas SQL Server's
                    ' ISNULL converts the result to the type of its first argument.
                    t(i) = New Tok("W"c, "IFNULL")
                Case "LEFT", "RIGHT" ' keywords in SQLite
                    t(i) = New Tok("W"c, "STR" & t(i).U)
                Case "GETDATE"
                    If i + 2 < t.Count AndAlso t(i + 2).Eq(")") Then
                        t.RemoveRange(i, 3)
                        ' This gives text to the millisecond, while SQL Server's GETDATE is a
                        ' datetime rounded to steps of .000, .003 or .007 seconds.
                        t.InsertRange(i, Lex("strftime('%Y-%m-%d %H:%M:%f','now','localtime')"))
                    End If
                Case "DATEPART", "DATEDIFF"
                    If i + 2 < t.Count AndAlso t(i + 2).K = "W"c Then t(i + 2) = Str(t(i + 2).T)
                Case "CONVERT"
                    Dim j = i + 2, d = 0, sb As New StringBuilder
                    While j < t.Count AndAlso Not (d = 0 AndAlso (t(j).Eq(",") OrElse t(j).Eq(")")))
                        If t(j).Eq("(") Then d += 1
                        If t(j).Eq(")") Then d -= 1
                        sb.Append(Bare(t(j))) : j += 1
                    End While
                    t.RemoveRange(i + 2, j - i - 2) : t.Insert(i + 2, Str(sb.ToString()))
            End Select
        Next
    End Sub

    ' SELECT TOP n ... → SELECT ... LIMIT n, at the end of the SELECT's own level.
    Private Sub TopToLimit(t As List(Of Tok))
        For i = t.Count - 2 To 1 Step -1
            ' Only the count moves, so TOP (n) PERCENT and WITH TIES lose their SQL Server meaning
            ' of a share of the rows or extra tied rows.
            If Not (t(i).Eq("TOP") AndAlso (t(i - 1).Eq("SELECT") OrElse t(i - 1).Eq("DISTINCT"))) Then Continue For
            Dim cnt As List(Of Tok)
            If t(i + 1).Eq("(") Then
                Dim k = Closing(t, i + 1)
                cnt = t.GetRange(i + 2, k - i - 2) : t.RemoveRange(i, k - i + 1)
            Else
                cnt = t.GetRange(i + 1, 1) : t.RemoveRange(i, 2)
            End If
            Dim e = i, d = 0
            While e < t.Count
                If t(e).Eq("(") Then d += 1
                If t(e).Eq(")") Then
                    If d = 0 Then Exit While
                    d -= 1
                End If
                e += 1
            End While
            t.InsertRange(e, cnt) : t.Insert(e, New Tok("W"c, "LIMIT"))
        Next
    End Sub

    ' "+" joins strings in T-SQL: every "+" of a chain that holds a string literal, a string
    ' function or a character column becomes "||".
    Private Class Chain
        Public Plus As New List(Of Integer), IsStr As Boolean
        Sub Apply(t As List(Of Tok))
            If IsStr Then
                For Each p In Plus : t(p) = New Tok("P"c, "||") : Next
            End If
        End Sub
    End Class
    Private Sub Concat(t As List(Of Tok))
        Dim stack As New Stack(Of Chain), cur As New Chain
        For i = 0 To t.Count - 1
            Dim x = t(i), isCall = i + 1 < t.Count AndAlso t(i + 1).Eq("(")
            If x.Eq("(") Then
                stack.Push(cur) : cur = New Chain
            ElseIf x.Eq(")") Then
                cur.Apply(t) : cur = If(stack.Count > 0, stack.Pop(), New Chain)
            ElseIf x.Eq("+") Then
                cur.Plus.Add(i)
            ElseIf (x.K = "P"c AndAlso Array.IndexOf(Breaks, x.T) >= 0) OrElse
                   (x.K = "W"c AndAlso Bounds.Contains(x.T) AndAlso Not (isCall AndAlso StrFuncs.Contains(x.T))) Then
                cur.Apply(t) : cur = New Chain
            ElseIf x.K = "S"c OrElse ((x.K = "W"c OrElse x.K = "Q"c) AndAlso Not isCall AndAlso StringColumns.Contains(Bare(x))) OrElse
                   (isCall AndAlso (StrFuncs.Contains(x.T) OrElse (x.Eq("CONVERT") AndAlso i + 2 < t.Count AndAlso t(i + 2).K = "S"c AndAlso Bare(t(i + 2)).ToUpperInvariant().Contains("CHAR")))) Then
                ' One string in a chain turns every "+" of it into "||", so '1' + 2 gives '12'
                ' here, while SQL Server converts the text to int by type precedence and gives 3.
                cur.IsStr = True
            End If
        Next
        cur.Apply(t)
    End Sub

    ' UPDATE T SET ... FROM ... where the FROM names T again (under an alias or not): SQLite
    ' wants T out of the FROM, so T takes the alias and the join conditions go to the WHERE.
    Private Class FromItem
        Public Join As New List(Of Tok), Src As New List(Of Tok), OnC As New List(Of Tok)
    End Class
    Private Function IsJoinWord(t As List(Of Tok), i As Integer) As Boolean
        Return (t(i).K = "W"c AndAlso JoinWords.Contains(t(i).T)) OrElse t(i).Eq(",")
    End Function
    Private Function UpdateFrom(t As List(Of Tok)) As List(Of Tok)
        Dim iSet = TopIndex(t, "SET", 2), iFrom = If(iSet < 0, -1, TopIndex(t, "FROM", iSet))
        If iFrom < 0 Then Return t
        Dim iWhere = TopIndex(t, "WHERE", iFrom), fromEnd = If(iWhere < 0, t.Count, iWhere)
        Dim items As New List(Of FromItem), j = iFrom + 1
        While j < fromEnd
            Dim it As New FromItem, d = 0
            While j < fromEnd AndAlso IsJoinWord(t, j) : it.Join.Add(t(j)) : j += 1 : End While
            While j < fromEnd AndAlso Not (d = 0 AndAlso (t(j).Eq("ON") OrElse IsJoinWord(t, j)))
                If t(j).Eq("(") Then d += 1
                If t(j).Eq(")") Then d -= 1
                it.Src.Add(t(j)) : j += 1
            End While
            If j < fromEnd AndAlso t(j).Eq("ON") Then
                j += 1
                While j < fromEnd AndAlso Not (d = 0 AndAlso IsJoinWord(t, j))
                    If t(j).Eq("(") Then d += 1
                    If t(j).Eq(")") Then d -= 1
                    it.OnC.Add(t(j)) : j += 1
                End While
            End If
            items.Add(it)
        End While
        Dim target = Bare(t(1)), k = items.FindIndex(Function(x) x.Src.Count > 0 AndAlso x.Src.Count <= 3 AndAlso Bare(x.Src(0)).Equals(target, StringComparison.OrdinalIgnoreCase))
        If k < 0 Then Return t
        Dim r = t.GetRange(0, 2), tgt = items(k), conds As New List(Of List(Of Tok))
        If tgt.Src.Count > 1 Then r.Add(New Tok("W"c, "AS")) : r.Add(tgt.Src(tgt.Src.Count - 1))
        ' the SET list, with any qualifier before a column being set dropped
        Dim sets = SplitCommas(t, iSet + 1, iFrom)
        r.Add(t(iSet))
        For n = 0 To sets.Count - 1
            Dim s = sets(n)
            If s.Count > 3 AndAlso s(1).Eq(".") AndAlso s(3).Eq("=") Then s.RemoveRange(0, 2)
            If n > 0 Then r.Add(New Tok("P"c, ","))
            r.AddRange(s)
        Next
        If tgt.OnC.Count > 0 Then conds.Add(tgt.OnC)
        items.RemoveAt(k)
        If items.Count > 0 Then
            r.Add(New Tok("W"c, "FROM"))
            r.AddRange(items(0).Src)
            If items(0).OnC.Count > 0 Then conds.Add(items(0).OnC)
            For n = 1 To items.Count - 1
                r.AddRange(items(n).Join) : r.AddRange(items(n).Src)
                If items(n).OnC.Count > 0 Then r.Add(New Tok("W"c, "ON")) : r.AddRange(items(n).OnC)
            Next
        End If
        If iWhere >= 0 Then conds.Add(t.GetRange(iWhere + 1, t.Count - iWhere - 1))
        For n = 0 To conds.Count - 1
            r.Add(New Tok("W"c, If(n = 0, "WHERE", "AND")))
            r.Add(New Tok("P"c, "(")) : r.AddRange(conds(n)) : r.Add(New Tok("P"c, ")"))
        Next
        Return r
    End Function

    ' INSERT INTO T (T.a, x.b) → INSERT INTO T (a, b)
    Private Sub InsertColumns(t As List(Of Tok))
        Dim i = If(t.Count > 1 AndAlso t(1).Eq("INTO"), 3, 2)
        If i >= t.Count OrElse Not t(i).Eq("(") Then Return
        Dim e = Closing(t, i), j = i + 1
        While j < e - 1
            If t(j + 1).Eq(".") AndAlso Not t(j).Eq(",") Then
                t.RemoveRange(j, 2) : e -= 2
            Else
                j += 1
            End If
        End While
    End Sub

    ' CREATE TABLE with T-SQL column types: the declared types stay (SQLite keeps them for the
    ' column metadata), IDENTITY becomes INTEGER PRIMARY KEY AUTOINCREMENT, character columns
    ' compare without case as SQL Server's default collation does.
    Private Function CreateTable(t As List(Of Tok)) As String
        Dim open = t.FindIndex(Function(x) x.Eq("(")), cols As New List(Of String), pk As New List(Of String)
        Dim uniques As New List(Of String), identity As String = Nothing
        For Each item In SplitCommas(t, open + 1, Closing(t, open))
            If item.Count = 0 Then Continue For
            If item(0).Eq("CONSTRAINT") Then item.RemoveRange(0, Math.Min(2, item.Count))
            If item.Count = 0 Then Continue For
            If item(0).Eq("PRIMARY") OrElse item(0).Eq("UNIQUE") Then
                Dim p = item.FindIndex(Function(x) x.Eq("(")), names As New List(Of String)
                For Each c In SplitCommas(item, p + 1, Closing(item, p)) : names.Add(Name(Bare(c(0))).T) : Next
                If item(0).Eq("PRIMARY") Then pk = names Else uniques.Add(String.Join(", ", names))
                Continue For
            End If
            ' Foreign keys, CHECK constraints and inline indexes are dropped, so nothing here
            ' enforces them, unlike SQL Server.
            If item(0).Eq("FOREIGN") OrElse item(0).Eq("CHECK") OrElse item(0).Eq("INDEX") Then Continue For
            Dim col = Name(Bare(item(0))).T, typ = Bare(item(1)), i = 2
            If i < item.Count AndAlso item(i).Eq("(") Then
                Dim e = Closing(item, i)
                ' The length stays only as declared text that SQLite does not check, so a value
                ' that is too long is stored where SQL Server raises a truncation error.
                If Not item(i + 1).Eq("MAX") Then typ &= "(" & Render(item.GetRange(i + 1, e - i - 1)) & ")"
                i = e + 1
            End If
            Dim lt = typ.ToLowerInvariant(), def = "", isChar = lt.Contains("char") OrElse lt.Contains("text")
            ' NOCASE folds only ASCII letters and counts trailing spaces, whereas SQL Server's
            ' case-insensitive collations also fold other letters and ignore trailing spaces when
            ' comparing.
            If isChar Then def &= " COLLATE NOCASE"
            SyncLock CharCols
                If isChar Then CharCols.Add(Bare(item(0))) Else OtherCols.Add(Bare(item(0)))
                Dim sc As New HashSet(Of String)(CharCols, IC)
                sc.ExceptWith(OtherCols)
                StringColumns = sc
            End SyncLock
            While i < item.Count
                Dim x = item(i)
                If x.Eq("IDENTITY") Then
                    identity = col
                    ' The seed and increment in IDENTITY(seed, increment) are skipped, so
                    ' AUTOINCREMENT starts at 1 and steps by 1, unlike SQL Server, which uses
                    ' them.
                    If i + 1 < item.Count AndAlso item(i + 1).Eq("(") Then i = Closing(item, i + 1)
                ElseIf x.Eq("NOT") AndAlso i + 1 < item.Count AndAlso item(i + 1).Eq("NULL") Then
                    def &= " NOT NULL" : i += 1
                ElseIf x.Eq("PRIMARY") Then
                    pk = New List(Of String) From {col} : i += 1
                ElseIf x.Eq("UNIQUE") Then
                    def &= " UNIQUE"
                ElseIf x.Eq("CONSTRAINT") OrElse x.Eq("COLLATE") Then
                    i += 1
                ElseIf x.Eq("DEFAULT") AndAlso i + 1 < item.Count Then
                    Dim e = If(item(i + 1).Eq("("), Closing(item, i + 1), If(item(i + 1).Eq("-"), i + 2, i + 1))
                    If item(i + 1).K = "W"c AndAlso i + 2 < item.Count AndAlso item(i + 2).Eq("(") Then e = Closing(item, i + 2)
                    Dim ex = item.GetRange(i + 1, e - i)
                    Functions(ex)
                    def &= " DEFAULT (" & Render(ex) & ")" : i = e
                End If
                i += 1
            End While
            cols.Add(col & If(col = identity, " INTEGER PRIMARY KEY AUTOINCREMENT", " " & typ & def))
        Next
        If pk.Count > 0 AndAlso Not (identity IsNot Nothing AndAlso pk.Count = 1 AndAlso pk(0) = identity) Then
            If identity Is Nothing Then cols.Add("PRIMARY KEY (" & String.Join(", ", pk) & ")") Else uniques.Add(String.Join(", ", pk))
        End If
        For Each u In uniques : cols.Add("UNIQUE (" & u & ")") : Next
        Return "CREATE TABLE " & Name(Bare(t(2))).T & " (" & String.Join(", ", cols) & ")"
    End Function
End Module
