' SQL Server stand-in (not the real SQL Server): translates one T-SQL query or DML/DDL statement to PostgreSQL.
Imports System.Text
Imports System.Text.RegularExpressions
Imports Npgsql

''' <summary>
''' Rewrites one tokenised T-SQL statement as PostgreSQL text, together with parameters and
''' statements to run before and after it, instead of executing T-SQL natively. Several SQL Server
''' options that have no counterpart here are skipped, not honoured: table hints, COLLATE, OPTION
''' and FOR clauses, TOP PERCENT, and index storage options.
''' </summary>
Public Enum TrMode
    NonQuery
    Rows
    Assign
End Enum

Public Class Translation
    Public Sql As String
    Public Params As New List(Of Object)    ' String: a variable (@x, @@x, db_name()...); NpgsqlParameter: a fixed value
    Public Mode As TrMode
    Public Assign As List(Of String)
    Public Names As List(Of String)         ' result column names as the select list writes them (Nothing: no name)
    Public Pre As Translation               ' UPDATE ... SET @v = ...: computes the variables from the rows first
    Public Before As New List(Of String), After As New List(Of String)
    Public Dml As Boolean, Ddl As Boolean, NoCache As Boolean, DropDb As Boolean
    Public TempTable As String
    Public InsertExec As Stmt
End Class

Public Class Tx
    Private Shared ReadOnly PgReserved As New HashSet(Of String)(("limit offset analyze analyse array both do leading trailing placing returning symmetric asymmetric window lateral only " &
        "verbose variadic initially deferrable ilike similar freeze notnull binary collation concurrently overlaps tablesample localtime localtimestamp current_role user " &
        "order group table column check default primary foreign references unique constraint end case when then else select from where").Split(" "c))
    Private Shared ReadOnly SqlKw As New HashSet(Of String)(("select from where and or not in is null like between case when then else end as on join inner left right full outer cross " &
        "group by order having asc desc distinct union all exists into values set update delete insert any some escape percent top with over partition " &
        "except intersect default primary key foreign references unique constraint check identity add column alter drop table index create view if " &
        "cascade no action nulls first last rows range unbounded preceding following current row true false").Split(" "c))
    Private Shared ReadOnly NonFunc As New HashSet(Of String)(("in exists values on and or not as then when else from join where select by into table over is any all some case " &
        "union distinct having with return set using key unique check default references primary foreign constraint like between").Split(" "c))
    Private Shared ReadOnly Hints As New HashSet(Of String)(("nolock readuncommitted updlock rowlock tablock tablockx holdlock paglock readpast xlock nowait serializable " &
        "readcommitted repeatableread index forceseek noexpand").Split(" "c))
    Private Shared ReadOnly NonValue As New HashSet(Of String)(("and or not as is like in between select distinct top when then else case on by from where with exists all any some escape " &
        "union join inner left right outer cross full").Split(" "c))
    Private Shared ReadOnly JoinKw As New HashSet(Of String)("inner left right full outer cross join".Split(" "c))

    Private T As List(Of Tok), R As Translation, S As Session
    Private Aliases As Dictionary(Of String, String)
    Private Shared oxCount As Integer

    Private Sub New(toks As List(Of Tok), s As Session, r As Translation)
        T = toks : Me.S = s : Me.R = r
    End Sub

    Public Shared Function Translate(toks As List(Of Tok), s As Session) As Translation
        Dim x As New Tx(toks, s, New Translation), n = toks.Count - 1
        Dim r = x.R
        Select Case toks(0).L
            Case "select", "with"
                r.Mode = TrMode.Rows
                r.Sql = x.Query(0, n, True)
                If r.Assign IsNot Nothing Then r.Mode = TrMode.Assign
                If r.TempTable IsNot Nothing OrElse x.FindTop(0, n, "into") > 0 Then r.Mode = TrMode.NonQuery
            Case "insert" : x.Insert(n)
            Case "update" : x.Update(n)
            Case "delete" : x.Delete(n)
            Case "truncate"
                Dim k = 1
                If toks(k).W("table") Then k += 1
                r.Sql = "truncate table " & x.NameAt(k)
            Case "create", "alter", "drop" : x.Ddl(n) : r.Ddl = True
            Case Else : Throw New TSqlError(102, $"Incorrect syntax near '{toks(0).T}'.", True)
        End Select
        Return r
    End Function

    ''' <summary>SELECT of one expression (or of 1/0 for a condition).</summary>
    Public Shared Function Expr(toks As List(Of Tok), s As Session, cond As Boolean) As Translation
        Dim x As New Tx(toks, s, New Translation With {.Mode = TrMode.Rows})
        Dim e = x.Ex(0, toks.Count - 1)
        x.R.Sql = If(cond, $"select case when ({e}) then 1 else 0 end", "select " & e)
        Return x.R
    End Function

    ' ---------- helpers ----------
    Public Shared Function Id(s As String) As String
        Dim l = s.ToLowerInvariant()
        If Regex.IsMatch(l, "^[a-z_][a-z0-9_$]*$") AndAlso Not PgReserved.Contains(l) Then Return l
        Return """" & l.Replace("""", """""") & """"
    End Function
    Public Shared Function Quote(s As String) As String
        Return """" & s.Replace("""", """""") & """"
    End Function
    Public Shared Function Lit(s As String) As String
        Return "'" & s.Replace("'", "''") & "'"
    End Function

    Private Function Match(i As Integer) As Integer
        Dim depth = 0
        For j = i To T.Count - 1
            If T(j).O("(") Then depth += 1
            If T(j).O(")") Then depth -= 1 : If depth = 0 Then Return j
            If T(j).K = TK.EOF Then Exit For
        Next
        Throw New TSqlError(102, "Incorrect syntax: missing ')'.", True)
    End Function

    Private Function SplitTop(a As Integer, b As Integer) As List(Of (Integer, Integer))
        Dim r As New List(Of (Integer, Integer)), depth = 0, st = a
        If a >= b Then Return r
        For j = a To b - 1
            If T(j).O("(") Then depth += 1
            If T(j).O(")") Then depth -= 1
            If depth = 0 AndAlso T(j).O(",") Then r.Add((st, j)) : st = j + 1
        Next
        r.Add((st, b))
        Return r
    End Function

    Public Function FindTop(a As Integer, b As Integer, word As String) As Integer
        Dim depth = 0
        For j = a To b - 1
            If T(j).O("(") Then depth += 1
            If T(j).O(")") Then depth -= 1
            If depth = 0 AndAlso T(j).W(word) Then Return j
        Next
        Return -1
    End Function

    Private Function Param(name As String) As String
        Dim k = R.Params.IndexOf(name)
        If k < 0 Then R.Params.Add(name) : k = R.Params.Count - 1
        Return "$" & (k + 1)
    End Function
    Private Function Value(p As NpgsqlParameter) As String
        R.Params.Add(p)
        Return "$" & R.Params.Count
    End Function

    Private Function SubEx(toks As List(Of Tok)) As String
        toks.Add(New Tok With {.K = TK.EOF, .T = "", .L = ""})
        Return New Tx(toks, S, R).Ex(0, toks.Count - 1)
    End Function

    Public Shared Function QualName(parts As List(Of String)) As String
        While parts.Count > 3 : parts.RemoveAt(0) : End While
        If parts.Count = 3 Then
            If parts(2).StartsWith("#") OrElse parts(0) = "" Then Return Id(parts(2))
            If parts(1) = "" OrElse parts(1).ToLowerInvariant() = "dbo" Then Return Id(parts(0)) & "." & Id(parts(2))
            If parts(0).ToLowerInvariant() = "dbo" Then Return Id(parts(1)) & "." & Id(parts(2))
            Return Id(parts(1)) & "." & Id(parts(2))
        End If
        If parts.Count = 2 Then
            If parts(0) = "" OrElse parts(0).ToLowerInvariant() = "dbo" Then Return Id(parts(1))
            Return Id(parts(0)) & "." & Id(parts(1))
        End If
        Return Id(parts(0))
    End Function

    ''' <summary>A multi-part name at i (advanced past it).</summary>
    Public Function NameAt(ByRef i As Integer) As String
        If T(i).K = TK.Var Then i += 1 : Return Id(T(i - 1).L)
        Dim parts As New List(Of String)
        Do
            If T(i).K = TK.Word OrElse T(i).K = TK.QIdent Then parts.Add(T(i).T) : i += 1 Else parts.Add("")
            If T(i).O(".") AndAlso (T(i + 1).K = TK.Word OrElse T(i + 1).K = TK.QIdent OrElse T(i + 1).O(".")) Then i += 1 Else Exit Do
        Loop
        Return QualName(parts)
    End Function

    Private Function TypeAt(ByRef i As Integer, Optional castLen As Boolean = False) As SqlType
        Dim name = T(i).L, args As New List(Of String)
        i += 1
        If name = "double" AndAlso T(i).W("precision") Then i += 1
        If T(i).O("(") Then
            Dim j = Match(i)
            For k = i + 1 To j - 1
                If Not T(k).O(",") Then args.Add(T(k).T)
            Next
            i = j + 1
        End If
        Dim ty = SqlType.Parse(name, args)
        If castLen AndAlso ty.C = TC.Str AndAlso args.Count = 0 AndAlso name.Contains("char") Then ty.Len = 30
        Return ty
    End Function

    Private Function IsHint(i As Integer) As Boolean
        Return T(i).O("(") AndAlso Hints.Contains(T(i + 1).L) AndAlso (T(i + 2).O(")") OrElse T(i + 2).O(",")) AndAlso i > 0 AndAlso
            (T(i - 1).K = TK.Word OrElse T(i - 1).K = TK.QIdent) AndAlso Not SqlKw.Contains(T(i - 1).L)
    End Function

    ' ---------- expressions ----------
    Public Function Ex(a As Integer, b As Integer) As String
        Dim sb As New StringBuilder, i = a
        While i < b
            Dim tt = T(i), s As String
            Select Case tt.K
                Case TK.Str : s = Lit(If(Compared(a, i), tt.T.TrimEnd(" "c), tt.T)) & "::citext" : i += 1
                Case TK.Num
                    s = If(tt.L.StartsWith("0x"), "'\x" & tt.T.Substring(2) & "'::bytea", tt.T) : i += 1
                Case TK.Var : s = VarRef(tt) : i += 1
                Case TK.Op
                    If tt.T = "(" Then
                        Dim j = Match(i)
                        ' A table hint in parentheses becomes empty text here. NOLOCK, UPDLOCK,
                        ' TABLOCKX and the rest therefore change none of the locking or isolation
                        ' they change in SQL Server.
                        If IsHint(i) Then
                            s = ""
                        ElseIf T(i + 1).W("select") OrElse T(i + 1).W("with") Then
                            s = "(" & Query(i + 1, j, False) & ")"
                        Else
                            s = "(" & Ex(i + 1, j) & ")"
                        End If
                        i = j + 1
                    Else
                        s = If(tt.T = "!=", "<>", If(tt.T = "!<", ">=", If(tt.T = "!>", "<=", tt.T)))
                        i += 1
                    End If
                Case TK.EOF : Exit While
                Case Else
                    s = If(tt.W("case"), CaseEx(i), Nothing)
                    If s Is Nothing Then s = WordAt(i)
            End Select
            If sb.Length > 0 AndAlso s <> "" Then sb.Append(" "c)
            sb.Append(s)
        End While
        Return sb.ToString()
    End Function

    ''' <summary>A CASE whose results mix string literals with other expressions: the literals take the type of the
    ''' first other result, as SQL Server converts them to the higher type (THEN '' ELSE float_col gives 0). Nothing: no such mix.</summary>
    Private Function CaseEx(ByRef i As Integer) As String
        Dim depth = 0, lvl = 0, k = i + 1, st = -1, res As New List(Of (Integer, Integer))
        While T(k).K <> TK.EOF
            If T(k).O("(") Then depth += 1
            If T(k).O(")") Then depth -= 1
            If depth = 0 AndAlso T(k).K = TK.Word Then
                If lvl = 0 AndAlso st >= 0 AndAlso (T(k).L = "when" OrElse T(k).L = "else" OrElse T(k).L = "end") Then res.Add((st, k)) : st = -1
                If lvl = 0 AndAlso (T(k).L = "then" OrElse T(k).L = "else") Then st = k + 1
                If T(k).L = "case" Then lvl += 1
                If T(k).L = "end" Then lvl -= 1 : If lvl < 0 Then Exit While
            End If
            k += 1
        End While
        Dim isLit = Function(x As (Integer, Integer)) x.Item2 = x.Item1 + 1 AndAlso T(x.Item1).K = TK.Str
        Dim other = res.FindIndex(Function(x) Not isLit(x) AndAlso Not (x.Item2 = x.Item1 + 1 AndAlso T(x.Item1).W("null")))
        If other < 0 OrElse Not res.Any(isLit) Then Return Nothing
        Dim sb As New StringBuilder("case"), cur = i + 1, typ = $"case when false then ({Ex(res(other).Item1, res(other).Item2)}) end"
        For Each x In res.Where(isLit)
            sb.Append($" {Ex(cur, x.Item1)} tsql_lit({Lit(T(x.Item1).T)}::citext, {typ})") : cur = x.Item2
        Next
        i = k + 1
        Return sb.Append($" {Ex(cur, k)} end").ToString()
    End Function

    ''' <summary>A string literal compared (x = 'a '): SQL Server's comparisons ignore trailing spaces.</summary>
    Private Function Compared(a As Integer, i As Integer) As Boolean
        Dim cmp = {"=", "<>", "!=", "<", ">", "<=", ">="}
        Return (i > a AndAlso cmp.Contains(T(i - 1).T) AndAlso Not T(i + 1).O("+")) OrElse
            (T(i + 1).K = TK.Op AndAlso cmp.Contains(T(i + 1).T) AndAlso (i = a OrElse Not T(i - 1).O("+")))
    End Function

    Private Function VarRef(tt As Tok) As String
        Select Case tt.L
            Case "@@identity" : Return "lastid()"
            ' @@VERSION and @@SERVERNAME give fixed text instead of the server's real details. Any
            ' @@ variable not listed in this Select gives NULL, where SQL Server returns its
            ' value.
            Case "@@version" : Return "'Microsoft SQL Server stand-in on PostgreSQL'"
            Case "@@spid" : Return "pg_backend_pid()"
            Case "@@servername" : Return "'localhost'"
            Case "@@rowcount", "@@error", "@@fetch_status", "@@trancount", "@@nestlevel" : Return Param(tt.L)
        End Select
        If tt.L.StartsWith("@@") Then Return "null"
        If S IsNot Nothing AndAlso S.IsTableVar(tt.L) Then Return Id(tt.L)
        Return Param(tt.L)
    End Function

    Private Function WordAt(ByRef i As Integer) As String
        Dim tt = T(i), l = tt.L
        If tt.K = TK.Word Then
            If T(i + 1).O("(") AndAlso Not NonFunc.Contains(l) AndAlso Not IsHint(i + 1) Then Return Func(i)
            If l = "with" AndAlso T(i + 1).O("(") AndAlso Hints.Contains(T(i + 2).L) Then i = Match(i + 1) + 1 : Return ""
            ' A COLLATE clause is dropped together with its collation name, so the named collation
            ' has no effect on the comparison or sort.
            If l = "collate" Then i += 2 : Return ""
            If l = "current_timestamp" Then i += 1 : Return "getdate()"
            If SqlKw.Contains(l) AndAlso Not T(i + 1).O(".") Then i += 1 : Return l
        End If
        If Aliases IsNot Nothing AndAlso Not T(i + 1).O(".") AndAlso Aliases.ContainsKey(tt.L) Then i += 1 : Return Quote(Aliases(tt.L))
        Dim nm = NameAt(i)
        If T(i).O(".") AndAlso T(i + 1).O("*") Then i += 2 : nm &= ".*"
        Return nm
    End Function

    Private Shared Function DatePartName(p As String) As String
        Select Case p.ToLowerInvariant()
            Case "yy", "yyyy", "year" : Return "year"
            Case "qq", "q", "quarter" : Return "quarter"
            Case "mm", "m", "month" : Return "month"
            Case "dy", "y", "dayofyear" : Return "dayofyear"
            Case "dd", "d", "day" : Return "day"
            Case "wk", "ww", "week" : Return "week"
            Case "dw", "w", "weekday" : Return "weekday"
            Case "hh", "hour" : Return "hour"
            Case "mi", "n", "minute" : Return "minute"
            Case "ss", "s", "second" : Return "second"
            Case "ms", "millisecond" : Return "millisecond"
        End Select
        Return p.ToLowerInvariant()
    End Function

    Private Function CastTo(e As String, ty As SqlType, style As String) As String
        Select Case ty.C
            Case TC.Str : Return $"tsql_str({e}, {If(style, "0")}, {If(ty.Len > 0, ty.Len, -1)})"
            Case TC.I4, TC.I2, TC.I1, TC.I8 : Return $"cast(trunc(({e})::numeric) as {If(ty.C = TC.I1, "int2", ty.PgName())})"
            Case TC.Bit : Return $"(sign(abs(({e})::numeric)))::int2"
            Case TC.DT, TC.Date
                Dim r = If(style IsNot Nothing, $"tsql_todate({e}, {style})", $"cast({e} as timestamp)")
                Return If(ty.C = TC.Date, $"({r})::date", r)
        End Select
        Return $"cast({e} as {ty.PgName()})"
    End Function

    Private Function Func(ByRef i As Integer) As String
        Dim name = T(i).L, j = Match(i + 1), args = SplitTop(i + 2, j)
        Dim A = Function(k As Integer) Ex(args(k).Item1, args(k).Item2)
        Dim all = String.Join(", ", args.Select(Function(r) Ex(r.Item1, r.Item2)))
        i = j + 1
        Select Case name
            Case "isnull"
                ' A number as replacement takes the first argument's type, as ISNULL does (ISNULL(varchar_col, 0) gives '0').
                Dim b = args(args.Count - 1), neg = T(b.Item1).O("-")
                If args.Count = 2 AndAlso b.Item2 - b.Item1 = If(neg, 2, 1) AndAlso T(b.Item2 - 1).K = TK.Num AndAlso Not T(b.Item2 - 1).L.StartsWith("0x") Then
                    Return $"coalesce({A(0)}, '{If(neg, "-", "")}{T(b.Item2 - 1).T}')"
                End If
                ' A string as replacement takes the first argument's type too (ISNULL(float_col, '') gives 0).
                If args.Count = 2 AndAlso b.Item2 - b.Item1 = 1 AndAlso T(b.Item1).K = TK.Str Then Return $"tsql_isnull({all})"
                Return $"coalesce({all})"
            Case "getdate", "sysdatetime" : Return "getdate()"
            Case "getutcdate", "sysutcdatetime" : Return "(clock_timestamp() at time zone 'utc')::timestamp"
            Case "datalength" : Return $"octet_length({all})"
            Case "ceiling" : Return $"ceil({all})"
            Case "log" : Return $"ln({all})"
            ' RAND's seed argument is dropped, so RAND(n) does not restart a repeatable sequence
            ' as it does in SQL Server.
            Case "rand" : Return "random()"
            Case "square" : Return $"power({all}, 2)"
            Case "char", "nchar" : Return $"chr({all})"
            Case "unicode" : Return $"ascii({all})"
            Case "newid" : Return "gen_random_uuid()"
            Case "count" : Return If(T(i).W("over"), $"count({all})", $"(count({all}))::int4")
            Case "count_big" : Return $"count({all})"
            ' SCOPE_IDENTITY and IDENT_CURRENT both give the session's last sequence value through
            ' lastid(). IDENT_CURRENT's table argument is ignored, whereas SQL Server returns the
            ' last identity value of that table from any session. SCOPE_IDENTITY is not limited to
            ' the current scope here.
            Case "scope_identity", "ident_current" : Return "lastid()"
            Case "db_name" : Return Param("db_name()")
            Case "db_id" : Return $"(select oid::int4 from pg_namespace where nspname = {If(args.Count > 0, $"lower({all})", "current_schema()")})"
            ' Each of these gives the fixed text 'dbo'. In SQL Server, HOST_NAME and APP_NAME
            ' return the client's workstation and application names, and USER_ID returns an int,
            ' not a string.
            Case "user_name", "suser_sname", "suser_name", "host_name", "app_name", "user_id" : Return "'dbo'"
            Case "error_message", "error_number", "error_severity", "error_state", "error_line", "error_procedure" : Return Param(name & "()")
            Case "iif" : Return $"(case when {A(0)} then {A(1)} else {A(2)} end)"
            ' SQL Server's STUFF gives NULL when the start is past the string's length. overlay
            ' does not, so such a call still returns a string here.
            Case "stuff" : Return $"overlay({A(0)} placing {A(3)} from {A(1)} for {A(2)})"
            Case "dateadd", "datediff", "datepart", "datename"
                Return $"{name}('{DatePartName(T(args(0).Item1).T)}', {String.Join(", ", args.Skip(1).Select(Function(r) Ex(r.Item1, r.Item2)))})"
            Case "convert"
                Dim k = args(0).Item1, ty = TypeAt(k, True)
                Return CastTo(A(1), ty, If(args.Count > 2, A(2), Nothing))
            Case "cast"
                Dim asPos = -1
                For k = args(0).Item2 - 1 To args(0).Item1 Step -1
                    If T(k).W("as") Then asPos = k : Exit For
                Next
                If asPos < 0 Then Throw New TSqlError(102, "Incorrect syntax near 'CAST'.", True)
                Dim tp = asPos + 1
                Return CastTo(Ex(args(0).Item1, asPos), TypeAt(tp, True), Nothing)
            Case "openxml" : Return OpenXml(args, i)
        End Select
        Return Id(name) & "(" & all & ")"
    End Function

    Private Function OpenXml(args As List(Of (Integer, Integer)), ByRef i As Integer) As String
        R.NoCache = True
        If S Is Nothing Then Throw New TSqlError(50000, "OPENXML needs a session")
        Dim ev = Function(k As Integer)
                     Dim l = T.GetRange(args(k).Item1, args(k).Item2 - args(k).Item1)
                     l.Add(New Tok With {.K = TK.EOF, .T = "", .L = ""})
                     Return S.Eval(l)
                 End Function
        Dim h = CInt(ev(0)), path = CStr(ev(1)), flags = If(args.Count > 2, CInt(ev(2)), 0)
        Dim cols As New List(Of (String, SqlType, String))
        If T(i).W("with") AndAlso T(i + 1).O("(") Then
            Dim j = Match(i + 1)
            For Each it In SplitTop(i + 2, j)
                Dim k = it.Item1 + 1, ty = TypeAt(k)
                cols.Add((T(it.Item1).T, ty, If(T(k).K = TK.Str, T(k).T, Nothing)))
            Next
            i = j + 1
        Else
            ' SQL Server answers OPENXML without a WITH clause with its edge table of every node.
            ' Here that form is refused with error 50000.
            Throw New TSqlError(50000, "OPENXML without a WITH schema is not supported by the stand-in.", True)
        End If
        Dim aliasName = "_ox" & Threading.Interlocked.Increment(oxCount)
        If T(i).W("as") Then i += 1
        If (T(i).K = TK.Word AndAlso Not SqlKw.Contains(T(i).L) AndAlso Not JoinKw.Contains(T(i).L)) OrElse T(i).K = TK.QIdent Then aliasName = T(i).T : i += 1
        Dim doc = S.XmlDoc(h), rows As New List(Of String)
        For Each node As Xml.XmlNode In doc.SelectNodes(path)
            Dim vals As New List(Of String)
            For Each c In cols
                Dim txt As String = Nothing
                If c.Item3 IsNot Nothing Then
                    Dim nn = node.SelectSingleNode(c.Item3)
                    If nn IsNot Nothing Then txt = If(TypeOf nn Is Xml.XmlAttribute, nn.Value, nn.InnerText)
                Else
                    ' In SQL Server, flags 3 applies attribute-centric mapping first and then
                    ' element-centric mapping to the columns still unmatched. Here bit 2 alone
                    ' decides the mapping, so with flags 3 only child elements are searched and
                    ' attributes are ignored.
                    If (flags And 2) = 0 AndAlso node.Attributes IsNot Nothing Then
                        For Each at As Xml.XmlAttribute In node.Attributes
                            If String.Equals(at.Name, c.Item1, StringComparison.OrdinalIgnoreCase) Then txt = at.Value
                        Next
                    End If
                    If txt Is Nothing AndAlso (flags And 2) <> 0 Then
                        For Each ch As Xml.XmlNode In node.ChildNodes
                            If ch.NodeType = Xml.XmlNodeType.Element AndAlso String.Equals(ch.Name, c.Item1, StringComparison.OrdinalIgnoreCase) Then txt = ch.InnerText : Exit For
                        Next
                    End If
                End If
                Dim ty = c.Item2, v As Object = Nothing
                If txt IsNot Nothing Then
                    If ty.C = TC.Bit AndAlso (txt = "true" OrElse txt = "false") Then txt = If(txt = "true", "1", "0")
                    If ty.C = TC.Str Then txt = txt.TrimEnd(" "c)
                    v = ty.Conv(txt)
                End If
                vals.Add(Value(New NpgsqlParameter With {.NpgsqlDbType = ty.Npg(), .Value = ty.PgValue(v)}))
            Next
            rows.Add("(" & String.Join(", ", vals) & ")")
        Next
        Dim names = String.Join(", ", cols.Select(Function(c) Id(c.Item1)))
        If rows.Count = 0 Then
            Return "(select " & String.Join(", ", cols.Select(Function(c) $"null::{c.Item2.PgName()} as {Id(c.Item1)}")) & " where false) as " & Id(aliasName)
        End If
        Return "(values " & String.Join(", ", rows) & ") as " & Id(aliasName) & "(" & names & ")"
    End Function

    ' ---------- queries ----------
    Public Function Query(a As Integer, b As Integer, top As Boolean) As String
        If T(a).W("with") Then
            Dim sb As New StringBuilder("with "), k = a + 1
            Do
                sb.Append(Id(T(k).T)) : k += 1
                If T(k).O("(") Then
                    Dim jj = Match(k)
                    sb.Append(" (" & Ex(k + 1, jj) & ")") : k = jj + 1
                End If
                k += 1
                Dim j = Match(k)
                sb.Append(" as (" & Query(k + 1, j, False) & ")") : k = j + 1
                If Not T(k).O(",") Then Exit Do
                sb.Append(", ") : k += 1
            Loop
            Return sb.ToString() & " " & Query(k, b, top)
        End If
        Dim parts As New List(Of (Integer, Integer)), ops As New List(Of String), depth = 0, st = a, m = a
        While m < b
            If T(m).O("(") Then depth += 1
            If T(m).O(")") Then depth -= 1
            If depth = 0 AndAlso (T(m).W("union") OrElse T(m).W("except") OrElse T(m).W("intersect")) Then
                parts.Add((st, m))
                Dim op = T(m).L
                m += 1
                If T(m).W("all") Then op &= " all" : m += 1
                ops.Add(op) : st = m
                Continue While
            End If
            m += 1
        End While
        parts.Add((st, b))
        If parts.Count = 1 Then Return SelectPart(a, b, top, False)
        Dim res As New StringBuilder
        For p = 0 To parts.Count - 1
            If p > 0 Then res.Append(" " & ops(p - 1) & " ")
            res.Append(SelectPart(parts(p).Item1, parts(p).Item2, top AndAlso p = 0, p < parts.Count - 1))
        Next
        Return res.ToString()
    End Function

    Private Function SelectPart(a As Integer, b As Integer, top As Boolean, wrapLimit As Boolean) As String
        If Not T(a).W("select") Then Return Ex(a, b)
        Dim k = a + 1, sb As New StringBuilder("select "), limit As String = Nothing
        If T(k).W("all") Then k += 1
        If T(k).W("distinct") Then sb.Append("distinct ") : k += 1
        If T(k).W("top") Then
            k += 1
            If T(k).O("(") Then
                Dim j = Match(k)
                limit = Ex(k + 1, j) : k = j + 1
            Else
                limit = Ex(k, k + 1) : k += 1
            End If
            ' TOP n PERCENT drops the limit, so every row is returned rather than that share of
            ' rows. WITH TIES is skipped, so rows tied with the last one are not added as SQL
            ' Server adds them.
            If T(k).W("percent") Then k += 1 : limit = Nothing
            If T(k).W("with") AndAlso T(k + 1).W("ties") Then k += 2
        End If
        Dim pos As New SortedDictionary(Of Integer, String), depth = 0, seen As New HashSet(Of String)
        For m = k To b - 1
            If T(m).O("(") Then depth += 1
            If T(m).O(")") Then depth -= 1
            If depth = 0 AndAlso T(m).K = TK.Word AndAlso Not seen.Contains(T(m).L) Then
                Select Case T(m).L
                    Case "into", "from", "where", "group", "having", "order", "option"
                        pos(m) = T(m).L : seen.Add(T(m).L)
                    Case "for"
                        If T(m + 1).W("xml") OrElse T(m + 1).W("update") OrElse T(m + 1).W("read") OrElse T(m + 1).W("browse") Then pos(m) = "for" : seen.Add("for")
                End Select
            End If
        Next
        Dim bounds = pos.Keys.ToList()
        Dim clauseEnd = Function(st As Integer) As Integer
                            For Each x In bounds
                                If x > st Then Return x
                            Next
                            Return b
                        End Function
        Dim listEnd = If(bounds.Count > 0, bounds(0), b)
        Dim rows = top AndAlso Not seen.Contains("into")
        Dim assign As New List(Of String), items As New List(Of String), aliasMap As New Dictionary(Of String, String), intoNames As New List(Of String)
        Dim names = If(rows, New List(Of String), Nothing)
        For Each it In SplitTop(k, listEnd)
            Dim s = it.Item1, e = it.Item2, aliasName As String = Nothing
            If T(s).K = TK.Var AndAlso Not T(s).L.StartsWith("@@") AndAlso T(s + 1).O("=") Then
                assign.Add(T(s).L) : items.Add(Ex(s + 2, e)) : Continue For
            End If
            If (T(s).K = TK.Word OrElse T(s).K = TK.QIdent OrElse T(s).K = TK.Str) AndAlso T(s + 1).O("=") AndAlso e > s + 2 Then
                aliasName = T(s).T : s += 2
            ElseIf e - s >= 2 Then
                Dim last = T(e - 1), prev = T(e - 2)
                If last.K = TK.QIdent OrElse last.K = TK.Str OrElse (last.K = TK.Word AndAlso last.L <> "end" AndAlso last.L <> "null") Then
                    If prev.W("as") Then
                        aliasName = last.T : e -= 2
                    ElseIf prev.K = TK.Num OrElse prev.K = TK.Str OrElse prev.K = TK.QIdent OrElse prev.K = TK.Var OrElse prev.O(")") OrElse
                           (prev.K = TK.Word AndAlso Not NonValue.Contains(prev.L)) Then
                        aliasName = last.T : e -= 1
                    End If
                End If
            End If
            Dim x = Ex(s, e)
            Dim plain = Enumerable.Range(s, e - s).All(Function(m) T(m).K = TK.Word OrElse T(m).K = TK.QIdent OrElse T(m).O(".") OrElse T(m).O("*"))
            Dim outName = If(aliasName, If(plain AndAlso Not T(e - 1).O("*"), T(e - 1).T, Nothing))
            If outName IsNot Nothing Then intoNames.Add(outName)
            If T(e - 1).O("*") Then names = Nothing Else names?.Add(outName)
            If aliasName Is Nothing AndAlso rows AndAlso Not plain Then
                x &= " as ""?column?"""
            ElseIf aliasName IsNot Nothing Then
                If rows Then
                    x &= " as " & Quote(aliasName) : aliasMap(aliasName.ToLowerInvariant()) = aliasName
                Else
                    x &= " as " & Id(aliasName)
                End If
            End If
            items.Add(x)
        Next
        sb.Append(String.Join(", ", items))
        If assign.Count > 0 AndAlso top Then R.Assign = assign
        If names IsNot Nothing Then R.Names = names
        For Each kv In pos
            Dim en = clauseEnd(kv.Key)
            Select Case kv.Value
                Case "into"
                    Dim m = kv.Key + 1
                    Dim temp = T(m).T.StartsWith("#")
                    Dim nm = NameAt(m)
                    sb.Append(If(temp, " into temp table ", " into ") & nm)
                    If temp Then R.TempTable = nm
                    For Each n In intoNames.Distinct()
                        R.After.Add($"comment on column {nm}.{Id(n)} is {Lit(n)}")
                    Next
                    R.After.Add($"select tsql_namecols({Lit(nm)})")
                ' OPTION query hints and FOR XML, FOR BROWSE, FOR UPDATE and FOR READ clauses are
                ' dropped. Rows therefore come back as ordinary rows, where SQL Server's FOR XML
                ' returns XML text.
                Case "option", "for"
                Case "order"
                    If rows Then Aliases = aliasMap
                    sb.Append(" order by " & String.Join(", ", SplitTop(kv.Key + 2, en).Select(Function(r) Ex(r.Item1, r.Item2) & If(T(r.Item2 - 1).W("desc"), " nulls last", " nulls first"))))
                    Aliases = Nothing
                Case Else
                    sb.Append(" " & Ex(kv.Key, en))
            End Select
        Next
        If limit IsNot Nothing Then
            sb.Append(" limit " & limit)
            If wrapLimit Then Return "(" & sb.ToString() & ")"
        End If
        Return sb.ToString()
    End Function

    ' ---------- DML ----------
    Private Sub SkipHints(ByRef k As Integer)
        If T(k).W("with") AndAlso T(k + 1).O("(") AndAlso Hints.Contains(T(k + 2).L) Then k = Match(k + 1) + 1
        If IsHint(k) Then k = Match(k) + 1
    End Sub

    Private Sub Insert(n As Integer)
        Dim k = 1
        If T(k).W("into") Then k += 1
        Dim tgt = NameAt(k), cols = ""
        SkipHints(k)
        If T(k).O("(") AndAlso Not T(k + 1).W("select") Then
            Dim j = Match(k)
            cols = " (" & String.Join(", ", SplitTop(k + 1, j).Select(Function(r) Id(T(r.Item2 - 1).T))) & ")"
            k = j + 1
        End If
        R.Dml = True
        If T(k).W("exec") OrElse T(k).W("execute") Then
            R.InsertExec = Parser.Batch(TokText(k, n))(0)
            R.Sql = "insert into " & tgt & cols
            Return
        End If
        If T(k).W("default") Then R.Sql = "insert into " & tgt & " default values" : Return
        ' With ANSI_PADDING on, SQL Server keeps a varchar value's trailing spaces, so DATALENGTH
        ' and concatenation see them. Here a string literal inserted through VALUES loses them,
        ' while values inserted from a SELECT keep theirs.
        If T(k).W("values") Then ' a string value stored without its trailing spaces, which comparisons ignore
            For Each tu In SplitTop(k + 1, n).Where(Function(x) T(x.Item1).O("("))
                For Each it In SplitTop(tu.Item1 + 1, Match(tu.Item1)).Where(Function(x) x.Item2 = x.Item1 + 1 AndAlso T(x.Item1).K = TK.Str)
                    T(it.Item1) = New Tok With {.K = TK.Str, .T = T(it.Item1).T.TrimEnd(" "c), .L = "", .Line = T(it.Item1).Line}
                Next
            Next
        End If
        R.Sql = "insert into " & tgt & cols & " " & If(T(k).W("values"), Ex(k, n), Query(k, n, False))
    End Sub

    ''' <summary>Re-serialises tokens a..b-1 as T-SQL text.</summary>
    Public Function TokText(a As Integer, b As Integer) As String
        Dim sb As New StringBuilder
        For k = a To b - 1
            Dim tt = T(k)
            sb.Append(If(tt.K = TK.Str, "N" & Lit(tt.T), If(tt.K = TK.QIdent, "[" & tt.T.Replace("]", "]]") & "]", tt.T))).Append(" "c)
        Next
        Return sb.ToString()
    End Function

    Private Class Src
        Public A, E, OnA, OnE As Integer, Name, Ali, Join As String
    End Class

    Private Function Sources(a As Integer, b As Integer) As List(Of Src)
        Dim r As New List(Of Src), k = a, join = ","
        While k < b
            Dim s As New Src With {.Join = join, .A = k, .OnA = -1}
            If T(k).O("(") Then
                k = Match(k) + 1
            Else
                NameAt(k) : s.Name = T(k - 1).L
                If T(k).O("(") AndAlso Not IsHint(k) Then k = Match(k) + 1
            End If
            SkipHints(k)
            If T(k).W("as") Then k += 1
            If (T(k).K = TK.Word AndAlso Not JoinKw.Contains(T(k).L) AndAlso Not SqlKw.Contains(T(k).L)) OrElse T(k).K = TK.QIdent Then s.Ali = T(k).L : k += 1
            SkipHints(k)
            s.E = k
            If T(k).W("on") Then
                s.OnA = k + 1
                Dim depth = 0
                k += 1
                While k < b
                    If T(k).O("(") Then depth += 1
                    If T(k).O(")") Then depth -= 1
                    If depth = 0 AndAlso (T(k).O(",") OrElse (JoinKw.Contains(T(k).L) AndAlso T(k).K = TK.Word AndAlso Not T(k + 1).O("("))) Then Exit While
                    k += 1
                End While
                s.OnE = k
            End If
            r.Add(s)
            If k >= b Then Exit While
            If T(k).O(",") Then
                join = "," : k += 1
            Else
                join = ""
                While k < b AndAlso JoinKw.Contains(T(k).L)
                    join &= T(k).L & " "
                    k += 1
                    If T(k - 1).L = "join" Then Exit While
                End While
                If join = "" Then Throw New TSqlError(102, $"Incorrect syntax near '{T(k).T}'.", True)
                join = join.Trim()
            End If
        End While
        Return r
    End Function

    ''' <summary>FROM of UPDATE/DELETE: the PostgreSQL target, the FROM/USING list and extra WHERE conditions.</summary>
    Private Sub FromParts(tgtWord As String, tgtName As String, fromA As Integer, fromB As Integer, ByRef target As String, ByRef fromSql As String, ByRef conds As List(Of String))
        conds = New List(Of String)
        Dim srcs = Sources(fromA, fromB), tl = tgtWord.ToLowerInvariant()
        Dim idx = srcs.FindIndex(Function(x) x.Ali = tl OrElse (x.Ali Is Nothing AndAlso x.Name = tl))
        If idx < 0 Then idx = srcs.FindIndex(Function(x) x.Name = tl)
        If idx < 0 Then target = tgtName : fromSql = Ex(fromA, fromB) : Return
        Dim ref = Function(x As Src) Ex(x.A, x.E)
        If srcs.Count = 1 Then target = ref(srcs(0)) : fromSql = Nothing : Return
        If idx = 0 AndAlso srcs.Skip(1).All(Function(x) x.Join = "," OrElse x.Join = "join" OrElse x.Join = "inner join") Then
            target = ref(srcs(0))
            fromSql = String.Join(", ", srcs.Skip(1).Select(ref))
            For Each x In srcs.Skip(1)
                If x.OnA > 0 Then conds.Add("(" & Ex(x.OnA, x.OnE) & ")")
            Next
            Return
        End If
        Dim s0 = srcs(idx)
        Dim kk = s0.A
        target = NameAt(kk) & " as _u"
        fromSql = Ex(fromA, fromB)
        conds.Add("_u.ctid = " & Id(If(s0.Ali, s0.Name)) & ".ctid")
    End Sub

    Private Sub Update(n As Integer)
        Dim k = 1
        ' The TOP (n) of an UPDATE is skipped, so every matching row is updated, where SQL Server
        ' changes at most n rows.
        If T(k).W("top") Then k = Match(k + 1) + 1
        Dim tgtName = NameAt(k), tgtWord = T(k - 1).T
        SkipHints(k)
        If Not T(k).W("set") Then Throw New TSqlError(102, $"Incorrect syntax near '{T(k).T}'.", True)
        k += 1
        Dim fromPos = FindTop(k, n, "from"), wherePos = FindTop(k, n, "where"), optPos = FindTop(k, n, "option")
        If optPos < 0 Then optPos = n
        Dim setEnd = {fromPos, wherePos, optPos}.Where(Function(x) x > 0).Min()
        Dim sets As New List(Of String), vars As New List(Of String), varEx As New List(Of String)
        For Each it In SplitTop(k, setEnd)
            Dim s = it.Item1, e = it.Item2
            If T(s).K = TK.Var AndAlso T(s + 1).O("=") Then
                vars.Add(T(s).L)
                If (T(s + 2).K = TK.Word OrElse T(s + 2).K = TK.QIdent) AndAlso T(s + 3).O("=") Then
                    varEx.Add(Ex(s + 4, e)) : sets.Add(Id(T(s + 2).T) & " = " & Ex(s + 4, e))
                Else
                    varEx.Add(Ex(s + 2, e))
                End If
                Continue For
            End If
            Dim m = s
            While m < e AndAlso Not (T(m).K = TK.Op AndAlso T(m).T.EndsWith("=") AndAlso T(m).T <> "<=" AndAlso T(m).T <> ">=" AndAlso T(m).T <> "!=") : m += 1 : End While
            Dim col = Id(T(m - 1).T), rhs = Ex(m + 1, e)
            If T(m).T <> "=" Then rhs = col & " " & T(m).T.Substring(0, 1) & " (" & rhs & ")"
            sets.Add(col & " = " & rhs)
        Next
        Dim whereSql = If(wherePos > 0, Ex(wherePos + 1, optPos), Nothing)
        Dim target = tgtName, fromSql As String = Nothing, conds As New List(Of String)
        If fromPos > 0 Then FromParts(tgtWord, tgtName, fromPos + 1, If(wherePos > 0, wherePos, optPos), target, fromSql, conds)
        If vars.Count > 0 Then
            Dim p As New Translation With {.Mode = TrMode.Assign, .Assign = vars, .Params = R.Params}
            p.Sql = "select " & String.Join(", ", varEx) & " from " & If(fromPos > 0, Ex(fromPos + 1, If(wherePos > 0, wherePos, optPos)), tgtName) &
                If(whereSql IsNot Nothing, " where " & whereSql, "")
            R.Pre = p
        End If
        If whereSql IsNot Nothing Then conds.Add("(" & whereSql & ")")
        R.Dml = True
        If sets.Count = 0 Then R.Sql = Nothing : Return
        R.Sql = "update " & target & " set " & String.Join(", ", sets) & If(fromSql IsNot Nothing, " from " & fromSql, "") &
            If(conds.Count > 0, " where " & String.Join(" and ", conds), "")
    End Sub

    Private Sub Delete(n As Integer)
        Dim k = 1
        ' The TOP (n) of a DELETE is skipped, so every matching row is deleted, where SQL Server
        ' removes at most n rows.
        If T(k).W("top") Then k = Match(k + 1) + 1
        If T(k).W("from") Then k += 1
        Dim tgtName = NameAt(k), tgtWord = T(k - 1).T
        SkipHints(k)
        Dim fromPos = FindTop(k, n, "from"), wherePos = FindTop(k, n, "where"), optPos = FindTop(k, n, "option")
        If optPos < 0 Then optPos = n
        Dim whereSql = If(wherePos > 0, Ex(wherePos + 1, optPos), Nothing)
        Dim target = tgtName, fromSql As String = Nothing, conds As New List(Of String)
        If fromPos > 0 Then FromParts(tgtWord, tgtName, fromPos + 1, If(wherePos > 0, wherePos, optPos), target, fromSql, conds)
        If whereSql IsNot Nothing Then conds.Add("(" & whereSql & ")")
        R.Dml = True
        R.Sql = "delete from " & target & If(fromSql IsNot Nothing, " using " & fromSql, "") & If(conds.Count > 0, " where " & String.Join(" and ", conds), "")
    End Sub

    ' ---------- DDL ----------
    ''' <summary>Tokens a..b-1 without SQL Server storage options (CLUSTERED, ASC, WITH (...), ON [PRIMARY]), translated.</summary>
    Private Function DdlEx(a As Integer, b As Integer) As String
        Dim keep As New List(Of Tok), k = a
        While k < b
            Dim tt = T(k)
            ' CLUSTERED and NONCLUSTERED are dropped, and so are ASC and DESC on index columns.
            ' Every index built here is therefore a plain ascending index, with no clustered row
            ' order and no descending key column.
            If tt.W("clustered") OrElse tt.W("nonclustered") OrElse tt.W("asc") OrElse tt.W("desc") OrElse tt.W("rowguidcol") OrElse tt.W("sparse") Then k += 1 : Continue While
            If tt.W("with") AndAlso T(k + 1).O("(") Then k = Match(k + 1) + 1 : Continue While
            If (tt.W("on") AndAlso (T(k + 1).K = TK.QIdent OrElse T(k + 1).W("primary")) AndAlso Not T(k + 2).O(".")) OrElse tt.W("textimage_on") Then k += 2 : Continue While
            If tt.W("collate") Then k += 2 : Continue While
            If tt.W("not") AndAlso T(k + 1).W("for") AndAlso T(k + 2).W("replication") Then k += 3 : Continue While
            keep.Add(tt) : k += 1
        End While
        Return SubEx(keep)
    End Function

    Private Function ColumnDef(s As Integer, e As Integer, tbl As String, tblRaw As String, temp As Boolean) As String
        Dim col = T(s).T, k = s + 1
        ' A computed column (name AS expression) gives no column definition, so the table is
        ' created without it, where SQL Server creates the computed column.
        If T(k).W("as") Then Return Nothing
        Dim ty = TypeAt(k)
        Dim sb As New StringBuilder(Id(col) & " " & ty.PgName())
        If col <> col.ToLowerInvariant() Then R.After.Add($"comment on column {tbl}.{Id(col)} is {Lit(col)}")
        If T(k).W("identity") Then
            k += 1
            Dim seed = "1", inc = "1"
            If T(k).O("(") Then
                Dim j = Match(k), sp = SplitTop(k + 1, j)
                seed = Ex(sp(0).Item1, sp(0).Item2) : If sp.Count > 1 Then inc = Ex(sp(1).Item1, sp(1).Item2)
                k = j + 1
            End If
            Dim schema = If(tbl.Contains("."c) AndAlso Not tbl.StartsWith(""""), tbl.Substring(0, tbl.IndexOf("."c) + 1), "")
            Dim seq = schema & Id(tblRaw.TrimStart("#"c) & "_" & col & "_seq" & If(temp, "_t", ""))
            R.Before.Add($"create {If(temp, "temp ", "")}sequence if not exists {seq} start {seed} increment {inc}")
            R.After.Add($"alter sequence {seq} owned by {tbl}.{Id(col)}")
            sb.Append($" default nextval({Lit(seq)}::regclass)")
        End If
        If k < e Then sb.Append(" " & DdlEx(k, e))
        Return sb.ToString()
    End Function

    Private Shared ReadOnly ConsWords As New HashSet(Of String)("constraint primary unique foreign check index".Split(" "c))

    Private Sub Ddl(n As Integer)
        Dim verb = T(0).L, k = 1
        If verb = "create" AndAlso T(1).W("or") Then k = 3 : verb = "alter"
        Dim what = T(k).L
        k += 1
        Select Case what
            Case "table"
                If verb = "drop" Then
                    Dim ifx = T(k).W("if") AndAlso T(k + 1).W("exists")
                    If ifx Then k += 2
                    R.Sql = "drop table " & If(ifx, "if exists ", "") & String.Join(", ", SplitTop(k, n).Select(Function(r) Ex(r.Item1, r.Item2)))
                    Return
                End If
                Dim raw = T(k).T
                Dim temp = raw.StartsWith("#")
                Dim tbl = NameAt(k)
                raw = T(k - 1).T
                If verb = "create" Then
                    Dim j = Match(k), defs As New List(Of String)
                    For Each it In SplitTop(k + 1, j)
                        If ConsWords.Contains(T(it.Item1).L) Then
                            defs.Add(DdlEx(it.Item1, it.Item2))
                        Else
                            Dim c = ColumnDef(it.Item1, it.Item2, tbl, raw, temp)
                            If c IsNot Nothing Then defs.Add(c)
                        End If
                    Next
                    R.Sql = $"create {If(temp, "temp ", "")}table {tbl} ({String.Join(", ", defs)})"
                    If temp Then R.TempTable = tbl
                    Return
                End If
                ' ALTER TABLE
                If T(k).W("with") Then k += 2
                ' WITH CHECK or NOCHECK CONSTRAINT and ENABLE or DISABLE TRIGGER produce no
                ' statement here, so nothing is switched on or off as it would be in SQL Server.
                If T(k).W("nocheck") OrElse T(k).W("check") OrElse T(k).W("enable") OrElse T(k).W("disable") Then R.Sql = Nothing : Return
                Dim acts As New List(Of String)
                Select Case T(k).L
                    Case "add"
                        For Each it In SplitTop(k + 1, n)
                            If T(it.Item1).W("constraint") AndAlso T(it.Item1 + 2).W("default") Then
                                Dim f = FindTop(it.Item1, it.Item2, "for")
                                acts.Add($"alter column {Id(T(f + 1).T)} set default {Ex(it.Item1 + 3, f)}")
                            ElseIf ConsWords.Contains(T(it.Item1).L) Then
                                acts.Add("add " & DdlEx(it.Item1, it.Item2))
                            Else
                                acts.Add("add column " & ColumnDef(it.Item1, it.Item2, tbl, raw, temp))
                            End If
                        Next
                    Case "alter"
                        Dim m = k + 1
                        If T(m).W("column") Then m += 1
                        Dim col = Id(T(m).T)
                        m += 1
                        Dim ty = TypeAt(m)
                        acts.Add($"alter column {col} type {ty.PgName()} using {col}::{ty.PgName()}")
                        If T(m).W("not") Then acts.Add($"alter column {col} set not null") Else If T(m).W("null") Then acts.Add($"alter column {col} drop not null")
                    Case "drop"
                        Dim m = k + 1, kind = "column"
                        If T(m).W("column") OrElse T(m).W("constraint") Then kind = T(m).L : m += 1
                        For Each it In SplitTop(m, n)
                            acts.Add($"drop {kind} {Id(T(it.Item2 - 1).T)}")
                        Next
                    Case Else : Throw New TSqlError(102, $"Incorrect syntax near '{T(k).T}'.", True)
                End Select
                R.Sql = $"alter table {tbl} {String.Join(", ", acts)}"
            Case "view"
                Dim nm = NameAt(k)
                If verb = "drop" Then R.Sql = "drop view " & nm : Return
                Dim asPos = FindTop(k, n, "as")
                R.Sql = If(verb = "create", "create view ", "create or replace view ") & nm & " as " & Query(asPos + 1, n, False)
            Case "database"
                R.Sql = If(verb = "create", "create schema if not exists ", If(verb = "drop", "drop schema if exists ", "select ")) & Id(T(k).T) & If(verb = "drop", " cascade", "")
                If verb = "drop" Then R.After.Add("delete from _sys.procs where db = " & Lit(T(k).T.ToLowerInvariant())) : R.DropDb = True
                ' ALTER DATABASE produces no statement, so none of its settings take effect.
                If verb = "alter" Then R.Sql = Nothing
            Case "index", "unique", "clustered", "nonclustered"
                Dim uniq = what = "unique"
                While Not T(k - 1).W("index") : k += 1 : End While
                If verb = "drop" Then
                    Dim parts = SplitTop(k, n).Select(Function(r)
                                                         Dim onP = FindTop(r.Item1, r.Item2, "on")
                                                         If onP > 0 Then Return Id(T(onP + 1).T & "_" & T(r.Item1).T)
                                                         Return Id(T(r.Item2 - 3).T & "_" & T(r.Item2 - 1).T)
                                                     End Function)
                    R.Sql = "drop index if exists " & String.Join(", ", parts)
                    Return
                End If
                Dim ix = T(k).T
                k += 2
                Dim tbl = NameAt(k)
                Dim tblRaw = T(k - 1).T
                Dim j = Match(k)
                R.Sql = $"create {If(uniq, "unique ", "")}index {Id(tblRaw & "_" & ix)} on {tbl} ({DdlEx(k + 1, j)})"
            Case Else
                Throw New TSqlError(50000, $"{verb.ToUpper()} {what.ToUpper()} is not supported by the SQL Server stand-in.", True)
        End Select
    End Sub
End Class
