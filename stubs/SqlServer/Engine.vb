' Stands in for SQL Server: turns the project's T-SQL batches into PostgreSQL statements and runs them through Npgsql.

''' <summary>One T-SQL token: w word, n number, s string, v @variable, p symbol.</summary>
Public Class Tok
    Public K As Char
    Public T As String
    Public Sub New(k As Char, t As String)
        Me.K = k : Me.T = t
    End Sub
    Public Function Isw(ParamArray words As String()) As Boolean
        If K <> "w"c Then Return False
        For Each w In words
            If String.Equals(T, w, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function
    Public Function Isp(s As String) As Boolean
        Return K = "p"c AndAlso T = s
    End Function
End Class

''' <summary>A statement's outcome: a result set (Rows) or a row count, or a database change (Db).</summary>
Public Class Result
    Public Cols As String()
    Public Types As Type()
    Public Rows As List(Of Object())
    Public Count As Long
    Public Cmd As Integer
    Public Db As String
    Public OldDb As String
End Class

Public Class Engine
    Implements IDisposable

    Public Conn As NpgsqlConnection
    Public InTx As Boolean
    Public Db As String = ""
    Private Vars As Dictionary(Of String, Object)
    Private Tabs As HashSet(Of String)

    ''' <summary>
    ''' GETDATE here is localtimestamp, which PostgreSQL fixes at the start of the transaction,
    ''' whereas SQL Server's GETDATE gives the current time at each statement. scope_identity
    ''' returns lastval, the session's last value from any sequence, not only one from the current
    ''' scope as in SQL Server. string_split takes a separator of any length, where SQL Server's
    ''' STRING_SPLIT takes one character.
    ''' </summary>
    Private Shared ReadOnly Setup As String() = {
        "DO $$BEGIN CREATE OPERATOR public.+ (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat); EXCEPTION WHEN duplicate_function OR duplicate_object THEN NULL; END$$",
        "DO $$BEGIN CREATE COLLATION public.turkish_ci_as (provider = icu, locale = 'tr-TR-u-ks-level2', deterministic = false); EXCEPTION WHEN duplicate_object THEN NULL; END$$",
        "CREATE OR REPLACE FUNCTION public.string_split(s text, sep text) RETURNS TABLE(value text) LANGUAGE sql IMMUTABLE AS $$ SELECT unnest(string_to_array(s, sep)) $$",
        "CREATE OR REPLACE FUNCTION public.scope_identity() RETURNS numeric LANGUAGE plpgsql AS $$BEGIN RETURN lastval(); EXCEPTION WHEN others THEN RETURN NULL; END$$",
        "CREATE OR REPLACE FUNCTION public.getdate() RETURNS timestamp LANGUAGE sql AS $$ SELECT localtimestamp(3) $$"}

    Public Sub New(connectionString As String)
        Conn = New NpgsqlConnection(connectionString)
        Conn.Open()
        Run("SET DateStyle = 'ISO, DMY'")
    End Sub

    ''' <summary>Creates the helper functions, the + operator on text and the Turkish collation (idempotent).</summary>
    Public Sub CreateHelpers()
        For Each s In Setup
            Run(s)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Conn.Dispose()
    End Sub

    Public Sub Run(sql As String)
        Using c As New NpgsqlCommand(sql, Conn)
            c.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Makes database db (a schema) the current one.</summary>
    Public Sub Use(db As String)
        ' A database here is a PostgreSQL schema on the same connection, and USE only changes
        ' search_path, with public still searched after it. In SQL Server, USE switches to a
        ' separate database.
        Run("SET search_path TO " & If(db = "", "", Ident(db) & ", ") & "public")
        Me.Db = db
    End Sub

    Private Shared Function Ident(name As String) As String
        Return If(Regex.IsMatch(name, "^[A-Za-z_][A-Za-z0-9_]*$"), name, """" & name.Replace("""", """""").ToLowerInvariant() & """")
    End Function

    Public Sub BeginTx()
        Run("BEGIN") : InTx = True
    End Sub
    Public Sub EndTx(commit As Boolean)
        InTx = False
        Run(If(commit, "COMMIT", "ROLLBACK"))
    End Sub

    ''' <summary>Runs one T-SQL batch; prms are the RPC parameters (@name, value). Each statement's outcome goes to sink.</summary>
    Public Sub RunBatch(sql As String, prms As Dictionary(Of String, Object), sink As Action(Of Result))
        Vars = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        If prms IsNot Nothing Then
            For Each kv In prms
                Vars(kv.Key) = kv.Value
            Next
        End If
        Tabs = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Try
            For Each st In Split(Tokenize(sql))
                Dim r = RunStatement(st)
                If r IsNot Nothing Then sink(r)
            Next
        Finally
            For Each t In Tabs
                Try
                    Run("DROP TABLE IF EXISTS tv_" & t.Substring(1))
                Catch
                End Try
            Next
        End Try
    End Sub

    ' ---------- tokens and statements ----------

    Public Shared Function Tokenize(s As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0, n = s.Length
        While i < n
            Dim c = s(i)
            Dim nx As Char = If(i + 1 < n, s(i + 1), ChrW(0))
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso nx = "-"c Then
                While i < n AndAlso s(i) <> ControlChars.Lf : i += 1 : End While
            ElseIf c = "/"c AndAlso nx = "*"c Then
                Dim j = s.IndexOf("*/", i + 2)
                i = If(j < 0, n, j + 2)
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso nx = "'"c) Then
                If c <> "'"c Then i += 1
                Dim j = i + 1
                Do
                    Dim q = s.IndexOf("'"c, j)
                    If q < 0 Then j = n : Exit Do
                    If q + 1 < n AndAlso s(q + 1) = "'"c Then j = q + 2 Else j = q + 1 : Exit Do
                Loop
                r.Add(New Tok("s"c, s.Substring(i, j - i))) : i = j
            ElseIf c = "["c OrElse c = """"c Then
                Dim j = s.IndexOf(If(c = "["c, "]"c, """"c), i + 1)
                If j < 0 Then j = n
                Dim name = s.Substring(i + 1, j - i - 1)
                r.Add(New Tok("w"c, If(Regex.IsMatch(name, "^\w+$"), name, """" & name & """"))) : i = j + 1
            ElseIf c = "@"c OrElse Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                Dim j = i + 1
                While j < n AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c OrElse s(j) = "@"c OrElse s(j) = "#"c OrElse s(j) = "$"c) : j += 1 : End While
                r.Add(New Tok(If(c = "@"c, "v"c, "w"c), s.Substring(i, j - i))) : i = j
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                Dim m = Regex.Match(s.Substring(i), "^\d*\.?\d+([eE][-+]?\d+)?|^\d+\.")
                r.Add(New Tok("n"c, m.Value)) : i += m.Length
            Else
                Dim two = If(i + 1 < n, s.Substring(i, 2), "")
                If two = "<>" OrElse two = "!=" OrElse two = ">=" OrElse two = "<=" OrElse two = "||" Then
                    r.Add(New Tok("p"c, two)) : i += 2
                Else
                    r.Add(New Tok("p"c, c.ToString())) : i += 1
                End If
            End If
        End While
        Return r
    End Function

    ''' <summary>Splits tokens into statements: at ';' and, at depth 0, where a statement keyword begins a new one.</summary>
    Public Shared Function Split(toks As List(Of Tok)) As List(Of List(Of Tok))
        Dim res As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        Dim depth = 0
        For Each t In toks
            If t.Isp(";") AndAlso depth = 0 Then
                If cur.Count > 0 Then res.Add(cur)
                cur = New List(Of Tok) : Continue For
            End If
            If t.Isp("(") Then depth += 1
            If t.Isp(")") Then depth -= 1
            If depth = 0 AndAlso cur.Count > 0 AndAlso StartsStatement(cur, t) Then
                res.Add(cur) : cur = New List(Of Tok)
            End If
            cur.Add(t)
        Next
        If cur.Count > 0 Then res.Add(cur)
        Return res
    End Function

    Private Shared Function StartsStatement(cur As List(Of Tok), t As Tok) As Boolean
        If t.Isw("DECLARE", "INSERT", "UPDATE", "DELETE", "CREATE", "DROP", "ALTER", "USE", "TRUNCATE") Then Return True
        If t.Isw("SET") Then Return Not cur(0).Isw("UPDATE")
        If Not t.Isw("SELECT") Then Return False
        If cur(cur.Count - 1).Isw("UNION", "ALL", "EXCEPT", "INTERSECT") Then Return False
        If cur(0).Isw("INSERT") Then Return cur.Exists(Function(x) x.Isw("VALUES", "SELECT"))
        Return True
    End Function

    ''' <summary>The T-SQL to PostgreSQL rewrites, on one statement's tokens.</summary>
    Public Shared Sub Rewrite(t As List(Of Tok))
        Dim i = 0
        While i < t.Count
            Dim x = t(i)
            Dim nx As Tok = If(i + 1 < t.Count, t(i + 1), New Tok("p"c, ""))
            If x.Isp(".") AndAlso nx.Isp(".") Then                       ' DB..TABLE
                t.RemoveAt(i + 1) : Continue While
            ElseIf x.Isw("dbo") AndAlso nx.Isp(".") Then                 ' DB.dbo.TABLE
                t.RemoveRange(i, 2) : Continue While
            ElseIf x.Isw("WITH") AndAlso nx.Isp("(") AndAlso i + 2 < t.Count AndAlso t(i + 2).Isw("NOLOCK", "READUNCOMMITTED", "ROWLOCK", "UPDLOCK", "HOLDLOCK") Then
                t.RemoveRange(i, Close(t, i + 1) - i + 1) : Continue While
            ElseIf x.Isw("ISNULL") Then
                ' COALESCE takes its result type from all its arguments. SQL Server's ISNULL takes
                ' the type of the first argument and can truncate the second to it.
                x.T = "COALESCE"
            ElseIf x.Isw("NVARCHAR", "VARCHAR", "NCHAR") Then
                If nx.Isp("(") AndAlso i + 2 < t.Count AndAlso t(i + 2).Isw("MAX") Then
                    t.RemoveRange(i + 1, 3) : x.T = "text"
                Else
                    x.T = If(x.Isw("NCHAR"), "char", "varchar")
                End If
            ElseIf x.Isw("NTEXT") Then
                x.T = "text"
            ElseIf x.Isw("DATETIME", "SMALLDATETIME", "DATETIME2") Then
                ' timestamp(3) keeps whole milliseconds. In SQL Server, DATETIME rounds to steps
                ' of 1/300 second, SMALLDATETIME rounds to the minute, and DATETIME2 keeps seven
                ' fractional digits by default.
                x.T = "timestamp(3)"
            ElseIf x.Isw("BIT") Then
                x.T = "boolean"
            ElseIf x.Isw("TINYINT") Then
                x.T = "smallint"
            ElseIf x.Isw("FLOAT") Then
                x.T = "float8"
            ElseIf x.Isw("MONEY") Then
                x.T = "numeric(19,4)"
            ElseIf x.Isw("UNIQUEIDENTIFIER") Then
                x.T = "uuid"
            ElseIf x.Isw("IDENTITY") Then                                  ' INT IDENTITY(1,1)
                Dim g = "GENERATED BY DEFAULT AS IDENTITY"
                If nx.Isp("(") AndAlso i + 5 < t.Count AndAlso t(i + 3).Isp(",") Then
                    g &= " (START WITH " & t(i + 2).T & " INCREMENT BY " & t(i + 4).T & ")"
                    t.RemoveRange(i + 1, 5)
                End If
                x.T = g
            ElseIf x.Isw("CREATE") AndAlso nx.Isw("DATABASE") Then
                nx.T = "SCHEMA"
            ElseIf x.K = "v"c AndAlso x.T.Equals("@@IDENTITY", StringComparison.OrdinalIgnoreCase) Then
                t(i) = New Tok("w"c, "scope_identity()")
            ElseIf (x.Isw("OUTER") OrElse x.Isw("CROSS")) AndAlso nx.Isw("APPLY") AndAlso i + 2 < t.Count AndAlso t(i + 2).Isp("(") Then
                ' OUTER APPLY (...) alias -> LEFT JOIN LATERAL (...) alias ON TRUE
                Dim outer = x.Isw("OUTER")
                x.T = If(outer, "LEFT", "CROSS") : nx.T = "JOIN LATERAL"
                Dim j = Close(t, i + 2) + 1
                If j < t.Count AndAlso t(j).Isw("AS") Then j += 1
                If outer Then t.Insert(j + 1, New Tok("w"c, "ON TRUE"))
            ElseIf x.Isw("TOP") AndAlso i > 0 AndAlso t(i - 1).Isw("SELECT", "DISTINCT") Then
                ' TOP n / TOP (n) -> LIMIT n at the end of this SELECT (before its closing parenthesis)
                Dim n As List(Of Tok)
                If nx.Isp("(") Then
                    Dim c = Close(t, i + 1)
                    n = t.GetRange(i + 2, c - i - 2)
                    t.RemoveRange(i, c - i + 1)
                Else
                    n = New List(Of Tok) From {nx}
                    t.RemoveRange(i, 2)
                End If
                Dim k = i, d = 0
                While k < t.Count
                    If t(k).Isp("(") Then d += 1
                    If t(k).Isp(")") Then
                        If d = 0 Then Exit While
                        d -= 1
                    End If
                    If d = 0 AndAlso t(k).Isw("UNION", "EXCEPT", "INTERSECT") Then Exit While
                    k += 1
                End While
                n.Insert(0, New Tok("w"c, "LIMIT"))
                t.InsertRange(k, n)
                Continue While
            End If
            i += 1
        End While
        ' ORDER BY sorts NULLs as SQL Server does: first ascending, last descending.
        For i = 0 To t.Count - 2
            If Not (t(i).Isw("ORDER") AndAlso t(i + 1).Isw("BY")) Then Continue For
            Dim k = i + 2, d = 0
            Do
                If k < t.Count AndAlso t(k).Isp("(") Then
                    d += 1
                ElseIf k < t.Count AndAlso t(k).Isp(")") AndAlso d > 0 Then
                    d -= 1
                ElseIf k >= t.Count OrElse (d = 0 AndAlso (t(k).Isp(",") OrElse t(k).Isp(")") OrElse t(k).Isw("LIMIT", "OFFSET", "UNION", "EXCEPT", "INTERSECT"))) Then
                    Dim last = t(k - 1)
                    If last.Isw("DESC") Then
                        last.T = "DESC NULLS LAST"
                    ElseIf last.Isw("ASC") Then
                        last.T = "ASC NULLS FIRST"
                    Else
                        t.Insert(k, New Tok("w"c, "NULLS FIRST")) : k += 1
                    End If
                    If k >= t.Count OrElse Not t(k).Isp(",") Then Exit Do
                End If
                k += 1
            Loop
        Next
    End Sub

    ''' <summary>Index of the ')' that closes the '(' at index open.</summary>
    Private Shared Function Close(t As List(Of Tok), open As Integer) As Integer
        Dim d = 0
        For k = open To t.Count - 1
            If t(k).Isp("(") Then d += 1
            If t(k).Isp(")") Then
                d -= 1
                If d = 0 Then Return k
            End If
        Next
        Return t.Count - 1
    End Function

    ''' <summary>PostgreSQL text of tokens; @variables become $n parameters (one per occurrence), table variables temp tables.</summary>
    Private Function Render(t As IEnumerable(Of Tok), ps As List(Of Object)) As String
        Dim sb As New StringBuilder
        For Each x In t
            Dim s = x.T
            If x.K = "v"c Then
                If Tabs.Contains(s) Then
                    s = "tv_" & s.Substring(1)
                ElseIf Vars.ContainsKey(s) Then
                    ps.Add(Vars(s)) : s = "$" & ps.Count
                Else
                    Throw New Exception("Must declare the scalar variable """ & s & """.")
                End If
            End If
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append(s)
        Next
        Return sb.ToString()
    End Function

    ' ---------- running ----------

    Private Function RunStatement(t As List(Of Tok)) As Result
        Rewrite(t)
        If t(0).Isw("DECLARE") Then
            DeclareVars(t) : Return Nothing
        ElseIf t(0).Isw("SET") Then
            ' The value keeps the type the expression has in PostgreSQL and is not converted to
            ' the declared type, unlike SQL Server, which converts on assignment. After DECLARE @i
            ' INT, SET @i = '5' stores text here but the integer 5 in SQL Server.
            If t.Count > 2 AndAlso t(1).K = "v"c AndAlso t(2).Isp("=") Then Vars(t(1).T) = Evaluate(t.GetRange(3, t.Count - 3), Nothing)
            Return Nothing                                                ' SET NOCOUNT ON and other options
        ElseIf t(0).Isw("USE") Then
            Dim old = Db
            Use(t(1).T)
            Return New Result With {.Db = Db, .OldDb = old}
        End If
        Dim ps As New List(Of Object)
        Dim r = Exec(Render(t, ps), ps)
        r.Cmd = If(r.Rows IsNot Nothing OrElse t(0).Isw("SELECT"), &HC1, If(t(0).Isw("INSERT"), &HC3, If(t(0).Isw("DELETE"), &HC4, If(t(0).Isw("UPDATE"), &HC5, 0))))
        Return r
    End Function

    ''' <summary>DECLARE @v TYPE [= expr], ... and DECLARE @t TABLE (...), the latter as a temp table.</summary>
    Private Sub DeclareVars(t As List(Of Tok))
        Dim i = 1
        While i < t.Count
            Dim name = t(i).T : i += 1
            If i < t.Count AndAlso t(i).Isw("AS") Then i += 1
            If i < t.Count AndAlso t(i).Isw("TABLE") Then
                Dim c = Close(t, i + 1)
                Run("DROP TABLE IF EXISTS tv_" & name.Substring(1))
                ' The temp table takes part in the transaction. A rollback removes its rows, or
                ' the whole table if it was created in that transaction. A SQL Server table
                ' variable keeps its rows through a rollback.
                Run("CREATE TEMP TABLE tv_" & name.Substring(1) & " " & Render(t.GetRange(i + 1, c - i), New List(Of Object)))
                Tabs.Add(name)
                i = c + 1
            Else
                Dim j = i
                While j < t.Count AndAlso Not t(j).Isp("=") AndAlso Not t(j).Isp(",") : j += 1 : End While
                Dim type = Render(t.GetRange(i, j - i), New List(Of Object))
                Vars(name) = DBNull.Value
                i = j
                If i < t.Count AndAlso t(i).Isp("=") Then
                    Dim k = i + 1, d = 0
                    While k < t.Count AndAlso Not (d = 0 AndAlso t(k).Isp(","))
                        If t(k).Isp("(") Then d += 1
                        If t(k).Isp(")") Then d -= 1
                        k += 1
                    End While
                    Vars(name) = Evaluate(t.GetRange(i + 1, k - i - 1), type)
                    i = k
                End If
            End If
            If i < t.Count AndAlso t(i).Isp(",") Then i += 1
        End While
    End Sub

    Private Function Evaluate(expr As List(Of Tok), type As String) As Object
        Dim ps As New List(Of Object)
        Dim sql = "SELECT " & If(type Is Nothing, Render(expr, ps), "CAST((" & Render(expr, ps) & ") AS " & type & ")")
        Dim r = Exec(sql, ps)
        Return If(r.Rows.Count > 0, r.Rows(0)(0), DBNull.Value)
    End Function

    ''' <summary>Runs one PostgreSQL statement. Parameters go as text of unknown type, so PostgreSQL infers their types
    ''' as SQL Server converts them; one it cannot infer is retried as text. In a transaction a failing statement is
    ''' undone alone (a savepoint), as SQL Server leaves the transaction open.</summary>
    Private Function Exec(sql As String, ps As List(Of Object)) As Result
        Dim asText As New HashSet(Of Integer)
        Do
            If InTx Then Run("SAVEPOINT tds")
            Try
                Dim r = ExecOnce(sql, ps, asText)
                If InTx Then Run("RELEASE SAVEPOINT tds")
                Return r
            Catch ex As PostgresException
                If InTx Then Run("ROLLBACK TO SAVEPOINT tds")
                Dim m = Regex.Match(ex.MessageText, "parameter \$(\d+)")
                If ex.SqlState = "42P18" AndAlso m.Success AndAlso asText.Add(CInt(m.Groups(1).Value)) Then Continue Do
                ' SQL Server reads '' as 0 in a number column and as 1900-01-01 in a date column.
                Dim bos = Regex.Match(If(ex.Where, ""), "parameter \$(\d+) = ''")
                If (ex.SqlState = "22P02" OrElse ex.SqlState = "22007") AndAlso bos.Success Then
                    ps(CInt(bos.Groups(1).Value) - 1) = If(ex.SqlState = "22007", "19000101", "0")
                    Continue Do
                End If
                Throw
            End Try
        Loop
    End Function

    Private Function ExecOnce(sql As String, ps As List(Of Object), asText As HashSet(Of Integer)) As Result
        Using c As New NpgsqlCommand(sql, Conn)
            For k = 0 To ps.Count - 1
                Dim v As Object = If(ps(k) Is Nothing OrElse TypeOf ps(k) Is DBNull, DBNull.Value, Engine.AsText(ps(k)))
                c.Parameters.Add(New NpgsqlParameter With {.Value = v,
                    .NpgsqlDbType = If(asText.Contains(k + 1), NpgsqlTypes.NpgsqlDbType.Text, NpgsqlTypes.NpgsqlDbType.Unknown)})
            Next
            Using rd = c.ExecuteReader()
                Dim r As New Result
                If rd.FieldCount = 0 Then
                    r.Count = Math.Max(rd.RecordsAffected, 0)
                    Return r
                End If
                ReDim r.Cols(rd.FieldCount - 1) : ReDim r.Types(rd.FieldCount - 1)
                For k = 0 To rd.FieldCount - 1
                    ' Column names come back in upper case whatever the query wrote. SQL Server
                    ' keeps the spelling used in the query.
                    r.Cols(k) = If(rd.GetName(k) = "?column?", "", rd.GetName(k).ToUpperInvariant())
                    r.Types(k) = rd.GetFieldType(k)
                Next
                r.Rows = New List(Of Object())
                While rd.Read()
                    Dim row(rd.FieldCount - 1) As Object
                    rd.GetValues(row)
                    r.Rows.Add(row)
                End While
                r.Count = r.Rows.Count
                Return r
            End Using
        End Using
    End Function

    ''' <summary>A value as PostgreSQL input text.</summary>
    Public Shared Function AsText(v As Object) As String
        Select Case True
            Case TypeOf v Is Boolean : Return If(CBool(v), "1", "0")
            Case TypeOf v Is DateTime : Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture)
            Case TypeOf v Is Byte() : Return "\x" & Convert.ToHexString(CType(v, Byte()))
            Case TypeOf v Is IFormattable : Return CType(v, IFormattable).ToString(Nothing, Globalization.CultureInfo.InvariantCulture)
        End Select
        Return v.ToString()
    End Function
End Class
