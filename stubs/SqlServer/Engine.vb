' A stand-in for SQL Server for running and testing this program, not the real thing.
' This part runs the statements on SQLite (one SQLite connection per client connection, on one
' database file), creates the database from the T-SQL schema script, and keeps the schema's
' procedures in memory.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Class Proc
    Public Params As New List(Of String), Defaults As New List(Of List(Of Tok)), Body As New List(Of Tok)
End Class

Public Class Engine
    Private Shared ReadOnly IC As StringComparer = StringComparer.OrdinalIgnoreCase
    Public Shared Procs As New Dictionary(Of String, Proc)(IC)
    Public Shared DbPath As String
    Public ReadOnly Conn As SqliteConnection
    Public Out As New TokenWriter
    Public FmtOnly, InProc As Boolean
    Private LastSql As String

    Sub New(Optional path As String = Nothing)
        Conn = New SqliteConnection("Data Source=" & If(path, DbPath) & ";Journal Mode=WAL")
        Conn.Open()
        Exec("PRAGMA busy_timeout = 60000") ' concurrent connections wait for each other's locks
    End Sub

    Public Sub Exec(sql As String)
        Using c = Conn.CreateCommand()
            c.CommandText = sql : c.ExecuteNonQuery()
        End Using
    End Sub

    ' Runs a batch. Result tokens go to Out; False when a statement failed (its ERROR is in Out,
    ' and the statements after it do not run).
    Public Function RunBatch(toks As List(Of Tok)) As Boolean
        Try
            RunAll(toks)
            Return True
        Catch ex As Exception
            Dim msg = ex.Message.Replace(vbCr, "").Replace(vbLf, " ")
            Console.Error.WriteLine("error: " & msg & " | " & LastSql)
            Out.Fail(msg)
            Return False
        End Try
    End Function

    Public Sub RunStatement(st As List(Of Tok))
        LastSql = Render(st)
        If st(0).Eq("SET") Then ' SET NOCOUNT, IDENTITY_INSERT, ... change nothing here
            If st.Count > 2 AndAlso st(1).Eq("FMTONLY") Then FmtOnly = st(2).Eq("ON")
            Return
        End If
        If st(0).Eq("EXEC") OrElse st(0).Eq("EXECUTE") Then CallProc(st) : Return
        If FmtOnly AndAlso Not (st(0).Eq("SELECT") OrElse st(0).Eq("WITH")) Then Return
        LastSql = Translate(st)
        Using c = Conn.CreateCommand()
            c.CommandText = LastSql
            Using r = c.ExecuteReader()
                If r.FieldCount > 0 Then
                    SendRows(r)
                Else
                    Dim kind = Array.IndexOf({"INSERT", "DELETE", "UPDATE"}, st(0).U)
                    If kind >= 0 Then Out.Done(&H11, &HC3 + kind, Math.Max(0, r.RecordsAffected), InProc) Else Out.Done(&H1, &HC6, 0, InProc)
                End If
            End Using
        End Using
    End Sub

    ' Column metadata from the declared type, or for an expression from its first non-null
    ' value; rows only when FMTONLY is off.
    Private Sub SendRows(r As SqliteDataReader)
        Dim n = r.FieldCount, rows As New List(Of Object())
        Dim cols(n - 1) As ColInfo
        For i = 0 To n - 1 : cols(i) = ColInfo.FromDecl(r.GetName(i), r.GetDataTypeName(i)) : Next
        While r.Read()
            Dim v(n - 1) As Object
            For i = 0 To n - 1 : v(i) = Value(r, i) : Next
            rows.Add(v)
        End While
        For i = 0 To n - 1
            If cols(i) IsNot Nothing Then Continue For
            Dim first As Object = DBNull.Value
            For Each v In rows
                If Not IsDBNull(v(i)) Then first = v(i) : Exit For
            Next
            cols(i) = ColInfo.FromValue(r.GetName(i), first)
        Next
        Out.ColMeta(cols)
        If Not FmtOnly Then
            For Each v In rows : Out.Row(cols, v) : Next
        End If
        Out.Done(&H11, &HC1, If(FmtOnly, 0, rows.Count), InProc)
    End Sub

    Private Shared Function Value(r As SqliteDataReader, i As Integer) As Object
        If r.IsDBNull(i) Then Return DBNull.Value
        Try
            Return r.GetValue(i) ' typed by Mono.Data.Sqlite from the declared type
        Catch
            Try
                Return r.GetString(i) ' a value that does not fit its declared type
            Catch
                Return DBNull.Value
            End Try
        End Try
    End Function

    ' exec Name 'a', @p = 1: the body of the schema's procedure with the parameters put in as
    ' literals.
    Private Sub CallProc(st As List(Of Tok))
        Dim t As New List(Of Tok)(st), i = 1
        StripDbo(t)
        If t.Count > 3 AndAlso t(1).K = "V"c AndAlso t(2).Eq("=") Then i = 3
        Dim p As Proc = Nothing, name = Bare(t(i))
        If Not Procs.TryGetValue(name, p) Then Throw New Exception("Could not find stored procedure '" & name & "'.")
        Dim args As New Dictionary(Of String, List(Of Tok))(IC), parts = SplitCommas(t, i + 1, t.Count)
        For n = 0 To parts.Count - 1
            Dim a = parts(n)
            a.RemoveAll(Function(x) x.Eq("OUTPUT") OrElse x.Eq("OUT"))
            If a.Count > 1 AndAlso a(0).K = "V"c AndAlso a(1).Eq("=") Then
                args(a(0).T) = a.GetRange(2, a.Count - 2)
            ElseIf n < p.Params.Count Then
                args(p.Params(n)) = a
            Else
                Throw New Exception("Procedure or function " & name & " has too many arguments specified.")
            End If
        Next
        For n = 0 To p.Params.Count - 1
            If args.ContainsKey(p.Params(n)) Then Continue For
            If p.Defaults(n) Is Nothing Then Throw New Exception("Procedure or function '" & name & "' expects parameter '" & p.Params(n) & "', which was not supplied.")
            args(p.Params(n)) = p.Defaults(n)
        Next
        RunAll(Subst(p.Body, args))
    End Sub

    ' The statements of a batch or procedure body, up to a RETURN.
    Private Sub RunAll(toks As List(Of Tok))
        For Each st In SplitBatch(toks)
            If st(0).Eq("RETURN") Then Exit For
            RunStatement(st)
        Next
    End Sub

    ' CREATE PROCEDURE Name @a type [= default], ... AS [BEGIN] body [END]
    Private Shared Sub AddProc(t As List(Of Tok), k As Integer)
        Dim p As New Proc, d = 0, asAt = -1
        For i = k + 1 To t.Count - 1
            If t(i).Eq("(") Then d += 1
            If t(i).Eq(")") Then d -= 1
            If d = 0 AndAlso t(i).Eq("AS") AndAlso t(i - 1).K <> "V"c Then asAt = i : Exit For
        Next
        If asAt < 0 Then Throw New Exception("no AS in procedure " & Bare(t(k)))
        Dim hdr = t.GetRange(k + 1, asAt - k - 1)
        If hdr.Count > 0 AndAlso hdr(0).Eq("(") AndAlso hdr(hdr.Count - 1).Eq(")") Then hdr = hdr.GetRange(1, hdr.Count - 2)
        For Each part In SplitCommas(hdr, 0, hdr.Count)
            If part.Count = 0 OrElse part(0).K <> "V"c Then Continue For
            Dim eq = part.FindIndex(Function(x) x.Eq("="))
            p.Params.Add(part(0).T)
            p.Defaults.Add(If(eq < 0, Nothing, part.GetRange(eq + 1, part.Count - eq - 1).FindAll(Function(x) Not (x.Eq("OUTPUT") OrElse x.Eq("OUT") OrElse x.Eq("READONLY")))))
        Next
        p.Body = t.GetRange(asAt + 1, t.Count - asAt - 1)
        If p.Body.Count >= 2 AndAlso p.Body(0).Eq("BEGIN") AndAlso p.Body(p.Body.Count - 1).Eq("END") Then p.Body = p.Body.GetRange(1, p.Body.Count - 2)
        Procs(Bare(t(k))) = p
    End Sub

    ' Reads the schema script (batches split by lines holding only GO): its procedures and the
    ' column types of its tables always, its other statements only when the database file does
    ' not exist yet.
    Public Shared Sub Load(db As String, schema As String)
        DbPath = db
        Dim e As Engine = Nothing, tmp = db & ".new"
        If Not File.Exists(db) Then
            If File.Exists(tmp) Then File.Delete(tmp)
            e = New Engine(tmp)
            e.Exec("BEGIN")
        End If
        For Each batch In Regex.Split(File.ReadAllText(schema), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
            Dim t = Lex(batch)
            StripDbo(t)
            If t.Count = 0 Then Continue For
            Dim k = t.FindIndex(Function(x) x.Eq("PROC") OrElse x.Eq("PROCEDURE"))
            Dim isProc = k > 0 AndAlso k <= 3 AndAlso (t(0).Eq("CREATE") OrElse t(0).Eq("ALTER")) AndAlso k + 1 < t.Count
            For Each st In If(isProc, New List(Of List(Of Tok)) From {t}, SplitBatch(t))
                Try
                    If isProc Then
                        AddProc(t, k + 1)
                    ElseIf e IsNot Nothing Then
                        e.RunStatement(st)
                    ElseIf st(0).Eq("CREATE") AndAlso st.Count > 1 AndAlso st(1).Eq("TABLE") Then
                        Translate(st) ' only to learn the column types
                    End If
                Catch ex As Exception
                    Console.Error.WriteLine("schema: " & ex.Message.Replace(vbLf, " ") & " | " & Left(Render(st), 300))
                End Try
            Next
        Next
        If e IsNot Nothing Then
            e.Exec("COMMIT")
            e.Conn.Dispose()
            File.Move(tmp, db)
        End If
    End Sub
End Class
