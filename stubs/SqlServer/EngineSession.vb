' SQL Server stand-in (not the real SQL Server): one connection's T-SQL interpreter. Control flow runs here;
' each query or DML statement is translated (Tx) and run on PostgreSQL with the variables as parameters.
Imports System.Runtime.CompilerServices
Imports Npgsql
Imports NpgsqlTypes

Public Class VarSlot
    Public Type As SqlType, Value As Object
End Class

Public Class CursorState
    Public Query As Stmt, Rows As List(Of Object()), Pos As Integer = -1
End Class

Public Class Frame
    Public Vars As New Dictionary(Of String, VarSlot)
    Public Cursors As New Dictionary(Of String, CursorState)
    Public Temps As New List(Of String)
    Public TableVars As New List(Of String)
End Class

Public Class ArgIn
    Public Name As String, Value As Object, IsOut As Boolean, HasValue As Boolean = True, Param As String
End Class

Public Class BatchAbort
    Inherits Exception
End Class

Public Class Session
    Implements ISqlSession

    Private Enum Flow
        Normal
        Break
        [Continue]
        [Return]
        [Goto]
    End Enum

    Private Conn As NpgsqlConnection
    Private LoginDb As String, DbName As String, Schema As String
    Private TranCount As Integer, NoCount As Boolean, TempUsed As Boolean
    Private RowCount As Integer, LastError As Integer, FetchStatus As Integer = -1, NestLevel As Integer
    Private ErrCtx As TSqlError, TryDepth As Integer
    Private ReturnValue As Integer, GotoLabel As String
    Private Outs As New List(Of SqlOutput)
    Private Frame As New Frame
    Private XmlDocs As New Dictionary(Of Integer, Xml.XmlDocument), NextDoc As Integer
    Private Savepoints As New HashSet(Of String)
    Private Shared ReadOnly ExprCache As New ConditionalWeakTable(Of List(Of Tok), Translation)
    Private Shared ReadOnly CondCache As New ConditionalWeakTable(Of List(Of Tok), Translation)

    Public Sub New(database As String)
        Conn = Engine.DataSource.OpenConnection()
        LoginDb = database
        Raw("set datestyle to 'ISO, MDY'")
        UseDb(database)
    End Sub

    Public ReadOnly Property Database As String Implements ISqlSession.Database
        Get
            Return DbName
        End Get
    End Property
    Public ReadOnly Property InTransaction As Boolean Implements ISqlSession.InTransaction
        Get
            Return TranCount > 0
        End Get
    End Property

    ' ---------- PostgreSQL ----------
    Private Sub Raw(sql As String)
        If Engine.Trace Then Console.Error.WriteLine("PG> " & sql)
        Using c As New NpgsqlCommand(sql, Conn)
            c.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub UseDb(name As String)
        Dim sch = Tx.Id(name)
        Raw($"create schema if not exists {sch}; set search_path to {sch}, public")
        DbName = name : Schema = name.ToLowerInvariant()
    End Sub

    Private Function Bind(p As Object) As NpgsqlParameter
        If TypeOf p Is NpgsqlParameter Then Return DirectCast(p, NpgsqlParameter).Clone()
        Dim nm = CStr(p)
        Dim int = Function(v As Integer) New NpgsqlParameter With {.NpgsqlDbType = NpgsqlDbType.Integer, .Value = v}
        Dim str = Function(v As String) New NpgsqlParameter With {.NpgsqlDbType = NpgsqlDbType.Citext, .Value = If(CObj(v), DBNull.Value)}
        Select Case nm
            Case "@@rowcount" : Return int(RowCount)
            Case "@@error" : Return int(LastError)
            Case "@@fetch_status" : Return int(FetchStatus)
            Case "@@trancount" : Return int(TranCount)
            Case "@@nestlevel" : Return int(NestLevel)
            Case "db_name()" : Return str(DbName)
            Case "error_message()" : Return str(ErrCtx?.Message)
            ' ERROR_PROCEDURE() always gives NULL here. SQL Server returns the name of the
            ' procedure in which the caught error occurred.
            Case "error_procedure()" : Return str(Nothing)
            Case "error_number()" : Return int(If(ErrCtx?.Number, 0))
            Case "error_severity()" : Return int(If(ErrCtx?.Severity, 0))
            Case "error_state()" : Return int(If(ErrCtx?.State, 0))
            ' ERROR_LINE() is always 0 here. SQL Server reports the line on which the caught error
            ' was raised.
            Case "error_line()" : Return int(0)
        End Select
        Dim slot = GetVar(nm)
        If slot.Type.C = TC.Table OrElse slot.Type.C = TC.Cursor Then Throw New TSqlError(137, $"Must declare the scalar variable ""{nm}"".", True)
        Return New NpgsqlParameter With {.NpgsqlDbType = slot.Type.Npg(), .Value = slot.Type.PgValue(slot.Value)}
    End Function

    ''' <summary>Runs one translated statement (inside a savepoint when a transaction is open).</summary>
    Private Function RunTr(tr As Translation, Optional client As Boolean = False) As SqlResultSet
        If Engine.Trace Then Console.Error.WriteLine("PG> " & tr.Sql)
        Dim sp = TranCount > 0, rs As SqlResultSet = Nothing
        Using b As New NpgsqlBatch(Conn)
            If sp Then b.BatchCommands.Add(New NpgsqlBatchCommand("savepoint _st"))
            Dim c As New NpgsqlBatchCommand(tr.Sql)
            For Each p In tr.Params
                c.Parameters.Add(Bind(p))
            Next
            b.BatchCommands.Add(c)
            If sp Then b.BatchCommands.Add(New NpgsqlBatchCommand("release savepoint _st"))
            Dim schema As IList(Of Schema.NpgsqlDbColumn) = Nothing
            Try
                Using rd = b.ExecuteReader()
                    Do
                        If rd.FieldCount > 0 AndAlso rs Is Nothing Then
                            rs = New SqlResultSet
                            For k = 0 To rd.FieldCount - 1
                                Dim ft = rd.GetFieldType(k), nm = rd.GetName(k)
                                If ft Is GetType(Single) Then ft = GetType(Double)
                                If ft Is GetType(DateOnly) Then ft = GetType(DateTime)
                                If ft Is GetType(TimeOnly) Then ft = GetType(TimeSpan)
                                If client AndAlso schema Is Nothing Then schema = rd.GetColumnSchema()
                                If ft IsNot GetType(Integer) AndAlso ft IsNot GetType(Long) AndAlso ft IsNot GetType(Short) AndAlso ft IsNot GetType(Double) AndAlso
                                   ft IsNot GetType(Decimal) AndAlso ft IsNot GetType(Boolean) AndAlso ft IsNot GetType(DateTime) AndAlso ft IsNot GetType(Byte()) AndAlso
                                   ft IsNot GetType(Guid) AndAlso ft IsNot GetType(TimeSpan) Then ft = GetType(String)
                                rs.Columns.Add(New SqlColumn(If(nm = "?column?", "", nm), ft))
                            Next
                            While rd.Read()
                                Dim row(rd.FieldCount - 1) As Object
                                For k = 0 To row.Length - 1
                                    If rd.IsDBNull(k) Then row(k) = DBNull.Value : Continue For
                                    Try
                                        row(k) = rd.GetValue(k)
                                    Catch ex As Exception When TypeOf ex Is OverflowException OrElse TypeOf ex Is InvalidCastException
                                        row(k) = CDec(rd.GetFieldValue(Of Double)(k))
                                    End Try
                                    If TypeOf row(k) Is Single Then row(k) = CDbl(row(k))
                                    If TypeOf row(k) Is DateOnly Then row(k) = DirectCast(row(k), DateOnly).ToDateTime(TimeOnly.MinValue)
                                    If TypeOf row(k) Is TimeOnly Then row(k) = DirectCast(row(k), TimeOnly).ToTimeSpan()
                                    If rs.Columns(k).DataType Is GetType(String) AndAlso TypeOf row(k) IsNot String Then row(k) = Convert.ToString(row(k), Globalization.CultureInfo.InvariantCulture)
                                Next
                                rs.Rows.Add(row)
                            End While
                        End If
                    Loop While rd.NextResult()
                End Using
            Catch ex As PostgresException
                If sp Then Raw("rollback to savepoint _st; release savepoint _st")
                Throw MapPg(ex)
            End Try
            If rs Is Nothing Then
                rs = New SqlResultSet
                RowCount = Math.Max(c.RecordsAffected, 0)
            Else
                RowCount = rs.Rows.Count
            End If
            If schema IsNot Nothing Then FixColumns(rs, schema)
            If client AndAlso tr.Names?.Count = rs.Columns.Count Then
                For k = 0 To rs.Columns.Count - 1
                    If String.Equals(tr.Names(k), rs.Columns(k).Name, StringComparison.OrdinalIgnoreCase) Then rs.Columns(k).Name = tr.Names(k)
                Next
            End If
        End Using
        Return rs
    End Function

    ''' <summary>Columns of tables: the name as the table declares it (kept as a column comment), and bit/tinyint
    ''' (smallint domains in PostgreSQL) as Boolean/Byte.</summary>
    Private Sub FixColumns(rs As SqlResultSet, schema As IList(Of Schema.NpgsqlDbColumn))
        For k = 0 To rs.Columns.Count - 1
            Dim oid = schema(k).TableOID, att = schema(k).ColumnAttributeNumber
            If oid = 0 OrElse Not att.HasValue Then Continue For
            Dim m As Dictionary(Of Short, String()) = Nothing
            If Not Engine.ColInfo.TryGetValue(oid, m) Then
                m = New Dictionary(Of Short, String())
                Using c As New NpgsqlCommand("select a.attnum, t.typname::text, col_description(a.attrelid, a.attnum) from pg_attribute a join pg_type t on t.oid = a.atttypid " &
                                             "where a.attrelid = $1 and a.attnum > 0 and (t.typname in ('tbit', 'ttinyint') or col_description(a.attrelid, a.attnum) is not null)", Conn)
                    c.Parameters.Add(New NpgsqlParameter With {.NpgsqlDbType = NpgsqlDbType.Oid, .Value = oid})
                    Using rd = c.ExecuteReader()
                        While rd.Read() : m(rd.GetInt16(0)) = {rd.GetString(1), If(rd.IsDBNull(2), Nothing, rd.GetString(2))} : End While
                    End Using
                End Using
                Engine.ColInfo(oid) = m
            End If
            Dim ci As String() = Nothing
            If Not m.TryGetValue(att.Value, ci) Then Continue For
            Dim col = rs.Columns(k)
            If ci(1) IsNot Nothing AndAlso col.Name = ci(1).ToLowerInvariant() Then col.Name = ci(1)
            If col.DataType IsNot GetType(Short) OrElse (ci(0) <> "tbit" AndAlso ci(0) <> "ttinyint") Then Continue For
            col.DataType = If(ci(0) = "tbit", GetType(Boolean), GetType(Byte))
            For Each row In rs.Rows
                If TypeOf row(k) IsNot DBNull Then row(k) = If(ci(0) = "tbit", CObj(CShort(row(k)) <> 0), CObj(CByte(row(k))))
            Next
        Next
    End Sub

    Private Shared Function MapPg(ex As PostgresException) As TSqlError
        Dim num = 50000, abort = True
        Select Case ex.SqlState
            Case "23505" : num = 2627 : abort = False
            Case "23502" : num = 515 : abort = False
            Case "23503" : num = 547 : abort = False
            Case "23514" : num = 547 : abort = False
            Case "22001" : num = 8152 : abort = False
            Case "22012" : num = 8134 : abort = False
            Case "42P07" : num = 2714 : abort = False
            Case "42701" : num = 2705 : abort = False
            Case "42704" : num = 3701 : abort = False
            Case "42P01" : num = 208
            Case "42703" : num = 207
            Case "42702" : num = 209
            Case "22P02", "22018" : num = 245
            Case "22007", "22008" : num = 241
            Case "22003" : num = 8115
            Case "42601" : num = 102
            Case "42883" : num = 195
            Case "40P01" : num = 1205
            Case "25P02" : num = 3930
        End Select
        Dim m = Text.RegularExpressions.Regex.Match(ex.MessageText, "^(relation|column) ""(.+)"" (of relation ""\w+"" )?does not exist")
        If m.Success Then Return New TSqlError(num, $"Invalid {If(num = 208, "object", "column")} name '{m.Groups(2).Value}'.", abort)
        ' Errors that the regex above does not match keep PostgreSQL's message text. Their wording
        ' therefore differs from SQL Server's, even when the error number is mapped.
        Return New TSqlError(num, ex.MessageText, abort)
    End Function

    ' ---------- variables and expressions ----------
    Friend Function GetVar(name As String) As VarSlot
        Dim v As VarSlot = Nothing
        If Frame.Vars.TryGetValue(name, v) Then Return v
        Throw New TSqlError(137, $"Must declare the scalar variable ""{name}"".", True)
    End Function

    Friend Function IsTableVar(name As String) As Boolean
        Dim v As VarSlot = Nothing
        Return Frame.Vars.TryGetValue(name, v) AndAlso v.Type.C = TC.Table
    End Function

    Friend Function XmlDoc(h As Integer) As Xml.XmlDocument
        Dim d As Xml.XmlDocument = Nothing
        If XmlDocs.TryGetValue(h, d) Then Return d
        Throw New TSqlError(6607, "sp_xml_removedocument: The value supplied for parameter number 1 is invalid.", True)
    End Function

    Private Shared Function NumValue(s As String) As Object
        Dim inv = Globalization.CultureInfo.InvariantCulture
        If s.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then Return Convert.FromHexString(s.Substring(2))
        If s.Contains("e") OrElse s.Contains("E") Then Return Double.Parse(s, inv)
        If s.Contains(".") Then Return Decimal.Parse(s, inv)
        Dim l = Long.Parse(s, inv)
        Return If(l >= Integer.MinValue AndAlso l <= Integer.MaxValue, CObj(CInt(l)), CObj(l))
    End Function

    ''' <summary>A constant argument of EXEC: literal, variable, NULL, or a bare word taken as a string.</summary>
    Private Function ConstValue(toks As List(Of Tok)) As Object
        Dim t = toks(0), neg = False
        If t.O("-") OrElse t.O("+") Then neg = t.O("-") : t = toks(1)
        Select Case t.K
            Case TK.Num
                Dim v = NumValue(t.T)
                If Not neg Then Return v
                If TypeOf v Is Integer Then Return -CInt(v)
                If TypeOf v Is Long Then Return -CLng(v)
                If TypeOf v Is Decimal Then Return -CDec(v)
                Return -CDbl(v)
            Case TK.Str : Return t.T
            Case TK.Var : Return Eval(toks)
        End Select
        If t.W("null") Then Return Nothing
        Return t.T
    End Function

    Friend Function Eval(toks As List(Of Tok), Optional cond As Boolean = False) As Object
        If toks.Count = 2 AndAlso Not cond Then
            Dim t = toks(0)
            If t.K = TK.Num Then Return NumValue(t.T)
            If t.K = TK.Str Then Return t.T
            If t.K = TK.Var AndAlso Not t.L.StartsWith("@@") Then Return GetVar(t.L).Value
            If t.W("null") Then Return Nothing
        End If
        Dim cache = If(cond, CondCache, ExprCache)
        Dim tr As Translation = Nothing
        If Not cache.TryGetValue(toks, tr) Then
            tr = Tx.Expr(toks, Me, cond)
            If Not tr.NoCache Then cache.AddOrUpdate(toks, tr)
        End If
        Dim rs = RunTr(tr)
        If rs.Rows.Count = 0 OrElse TypeOf rs.Rows(0)(0) Is DBNull Then Return Nothing
        Return rs.Rows(0)(0)
    End Function

    Private Sub SetVar(name As String, v As Object)
        Dim s = GetVar(name)
        s.Value = s.Type.Conv(v)
    End Sub

    Private Sub AssignRow(vars As List(Of String), rs As SqlResultSet)
        If rs.Rows.Count = 0 Then Return
        Dim row = rs.Rows(rs.Rows.Count - 1)
        For k = 0 To vars.Count - 1
            SetVar(vars(k), row(k))
        Next
    End Sub

    ' ---------- statements ----------
    Private Function Run(list As List(Of Stmt)) As Flow
        Dim i = 0
        While i < list.Count
            Dim f = Run1(list(i))
            If f = Flow.Goto Then
                Dim k = list.FindIndex(Function(s) s.K = SK.Label AndAlso s.Name = GotoLabel)
                ' If no enclosing statement list holds the label, Flow.Goto rises to the top and
                ' the batch ends quietly here. SQL Server rejects such a batch with error 133
                ' before running any of it.
                If k >= 0 Then i = k + 1 : Continue While
            End If
            If f <> Flow.Normal Then Return f
            i += 1
        End While
        Return Flow.Normal
    End Function

    Private Shared Function ToTSql(ex As Exception) As TSqlError
        If TypeOf ex Is TSqlError Then Return DirectCast(ex, TSqlError)
        If TypeOf ex Is PostgresException Then Return MapPg(DirectCast(ex, PostgresException))
        Return New TSqlError(50000, ex.Message, True)
    End Function

    Private Sub AddError(e As TSqlError)
        Outs.Add(New SqlOutput With {.Kind = SqlOutputKind.Error, .ErrorNumber = e.Number, .Message = e.Message, .Severity = e.Severity, .State = e.State})
    End Sub

    Private Function Run1(s As Stmt) As Flow
        Try
            Dim f = Exec1(s)
            If s.K <> SK.If AndAlso s.K <> SK.While AndAlso s.K <> SK.Block AndAlso s.K <> SK.TryCatch Then LastError = 0
            Return f
        Catch ex As Exception When TypeOf ex IsNot BatchAbort
            Dim e = ToTSql(ex)
            LastError = e.Number
            If TryDepth > 0 Then Throw e
            AddError(e)
            If e.Abort Then Throw New BatchAbort()
            Return Flow.Normal
        End Try
    End Function

    Private Function Cond(s As Stmt) As Boolean
        Dim v = Eval(s.Toks, True)
        Return v IsNot Nothing AndAlso Convert.ToInt32(v) = 1
    End Function

    Private Function FindCursor(name As String) As CursorState
        Dim c As CursorState = Nothing
        If Frame.Cursors.TryGetValue(name, c) Then Return c
        Throw New TSqlError(16916, $"A cursor with the name '{name}' does not exist.")
    End Function

    Private Function Exec1(s As Stmt) As Flow
        Select Case s.K
            Case SK.Block : Return Run(s.Body)
            Case SK.If
                If Cond(s) Then Return Run(s.Body)
                If s.Alt IsNot Nothing Then Return Run(s.Alt)
            Case SK.While
                While Cond(s)
                    Dim f = Run(s.Body)
                    If f = Flow.Break Then Exit While
                    If f = Flow.Return OrElse f = Flow.Goto Then Return f
                End While
            Case SK.Break : Return Flow.Break
            Case SK.Continue : Return Flow.Continue
            Case SK.Return
                ReturnValue = If(s.Toks Is Nothing, 0, Convert.ToInt32(If(Eval(s.Toks), 0)))
                Return Flow.Return
            Case SK.Label
            Case SK.Goto : GotoLabel = s.Name : Return Flow.Goto
            Case SK.[Declare]
                For Each d In s.Decls
                    ' Redeclaring a name already in the frame is accepted here: a scalar keeps its
                    ' slot and is assigned again, and a table variable is skipped. SQL Server
                    ' rejects a duplicate DECLARE with error 134.
                    Dim again = Frame.Vars.ContainsKey(d.Name)
                    If Not again Then Frame.Vars(d.Name) = New VarSlot With {.Type = d.Type}
                    If d.TableDef IsNot Nothing Then
                        If again Then Continue For
                        Dim toks = Lex("create table " & d.Name & " ")
                        toks.RemoveAt(toks.Count - 1)
                        toks.AddRange(d.TableDef)
                        Dim tr = Tx.Translate(toks, Me)
                        Raw("drop table if exists " & Tx.Id(d.Name))
                        For Each x In tr.Before : Raw(x) : Next
                        RunTr(tr)
                        For Each x In tr.After : Raw(x) : Next
                        ' Table variables are real PostgreSQL tables on this connection, so a
                        ' ROLLBACK of an open transaction can undo their creation and their rows.
                        ' In SQL Server, table variable contents are not affected by ROLLBACK.
                        Frame.TableVars.Add(Tx.Id(d.Name)) : TempUsed = True
                    ElseIf d.Init IsNot Nothing Then
                        SetVar(d.Name, Eval(d.Init))
                    End If
                Next
            Case SK.SetVar
                SetVar(s.Name, Eval(s.Toks))
                RowCount = 1
            Case SK.SetNocount : NoCount = s.Name = "on"
            Case SK.NoOp
                If s.Text = "dateformat" AndAlso {"dmy", "mdy", "ymd"}.Contains(s.Name) Then Raw($"set datestyle to 'ISO, {s.Name.ToUpper()}'")
            Case SK.Sql : ExecSql(s)
            Case SK.Exec : ExecProc(s)
            Case SK.ExecDyn : Dynamic(Convert.ToString(Eval(s.Toks)))
            Case SK.BeginTran : BeginTransaction()
            Case SK.Commit : CommitTransaction()
            Case SK.Rollback
                ' A ROLLBACK naming a savepoint that was never saved rolls back the whole
                ' transaction here. SQL Server raises error 6401 unless the name is that of the
                ' outermost transaction.
                If s.Name IsNot Nothing AndAlso Savepoints.Contains(s.Name) Then
                    Raw("rollback to savepoint " & Tx.Id(s.Name))
                Else
                    RollbackTransaction()
                End If
            Case SK.SaveTran
                ' SAVE TRANSACTION with no open transaction is silently ignored here. SQL Server
                ' raises error 628.
                If TranCount > 0 Then Raw("savepoint " & Tx.Id(s.Name)) : Savepoints.Add(s.Name)
            Case SK.TryCatch
                Dim caught As TSqlError = Nothing, f As Flow
                TryDepth += 1
                Try
                    f = Run(s.Body)
                Catch ex As TSqlError
                    caught = ex
                Finally
                    TryDepth -= 1
                End Try
                If caught Is Nothing Then Return f
                Dim saved = ErrCtx
                ErrCtx = caught
                Try
                    Return Run(s.Alt)
                Finally
                    ErrCtx = saved
                End Try
            Case SK.Print
                Outs.Add(New SqlOutput With {.Kind = SqlOutputKind.Message, .Message = Convert.ToString(Eval(s.Toks)), .Severity = 0, .ErrorNumber = 0})
            Case SK.RaiseError, SK.Throw
                If s.Args.Count = 0 Then
                    If ErrCtx Is Nothing Then Throw New TSqlError(10704, "To rethrow an error, a THROW statement must be used inside a CATCH block.", True)
                    Throw New TSqlError(ErrCtx.Number, ErrCtx.Message, True) With {.Severity = ErrCtx.Severity, .State = ErrCtx.State}
                End If
                Dim vals = s.Args.Select(Function(a) Eval(a.Value)).ToList()
                Dim num = 50000, msg As String, sev As Integer = 16, st As Integer = 1
                If s.K = SK.Throw Then
                    num = Convert.ToInt32(vals(0)) : msg = Convert.ToString(vals(1)) : st = Convert.ToInt32(If(vals.Count > 2, vals(2), 1))
                Else
                    ' A numeric msg_id is not looked up in sys.messages as SQL Server does; the
                    ' message text is just "Error n".
                    If TypeOf vals(0) Is String Then msg = FormatMsg(CStr(vals(0)), vals.Skip(3).ToList()) Else num = Convert.ToInt32(vals(0)) : msg = $"Error {num}"
                    If vals.Count > 1 Then sev = Convert.ToInt32(vals(1))
                    If vals.Count > 2 Then st = Convert.ToInt32(vals(2))
                End If
                Dim e As New TSqlError(num, msg, s.K = SK.Throw) With {.Severity = CByte(Math.Min(Math.Max(sev, 0), 25)), .State = CByte(Math.Max(st, 0))}
                If sev <= 10 Then
                    Outs.Add(New SqlOutput With {.Kind = SqlOutputKind.Message, .Message = msg, .ErrorNumber = num, .Severity = e.Severity, .State = e.State})
                    Return Flow.Normal
                End If
                If TryDepth > 0 OrElse s.K = SK.Throw Then Throw e
                AddError(e)
                LastError = num
                Return Flow.Normal
            Case SK.CursorDecl
                Frame.Cursors(s.Name) = New CursorState With {.Query = s}
            Case SK.Open
                Dim c = FindCursor(s.Name)
                If c.Rows IsNot Nothing Then Throw New TSqlError(16905, "The cursor is already open.")
                c.Rows = RunTr(GetTr(c.Query)).Rows : c.Pos = -1
            Case SK.Fetch
                Dim c = FindCursor(s.Name)
                If c.Rows Is Nothing Then Throw New TSqlError(16917, "Cursor is not open.")
                Select Case s.Op
                    Case "next" : c.Pos += 1
                    Case "prior" : c.Pos -= 1
                    Case "first" : c.Pos = 0
                    Case "last" : c.Pos = c.Rows.Count - 1
                    ' A negative ABSOLUTE offset is clamped to before the first row here. SQL
                    ' Server counts a negative offset back from the last row.
                    Case "absolute" : c.Pos = CInt(s.Text) - 1
                    Case "relative" : c.Pos += CInt(s.Text)
                End Select
                c.Pos = Math.Max(-1, Math.Min(c.Pos, c.Rows.Count))
                If c.Pos >= 0 AndAlso c.Pos < c.Rows.Count Then
                    Dim row = c.Rows(c.Pos)
                    For k = 0 To s.Names.Count - 1
                        SetVar(s.Names(k), row(k))
                    Next
                    FetchStatus = 0 : RowCount = 1
                Else
                    FetchStatus = -1 : RowCount = 0
                End If
            Case SK.Close
                FindCursor(s.Name).Rows = Nothing
            Case SK.Deallocate
                FindCursor(s.Name)
                Frame.Cursors.Remove(s.Name)
            Case SK.Use : UseDb(s.Name)
            Case SK.CreateProc : CreateProc(s)
            Case SK.DropProc
                For Each n In s.Names
                    Dim parts = n.Split("."c), nm = parts(parts.Length - 1).ToLowerInvariant()
                    If Not Engine.DropProc(Conn, Schema, nm) AndAlso s.Op Is Nothing Then Throw New TSqlError(3701, $"Cannot drop the procedure '{n}', because it does not exist or you do not have permission.")
                Next
            Case SK.Backup : Backup(s)
            Case SK.Unsupported
                Throw New TSqlError(50000, $"{s.Toks(0).T} {s.Name} is not supported by the SQL Server stand-in.", True)
        End Select
        Return Flow.Normal
    End Function

    Private Shared Function FormatMsg(fmt As String, args As List(Of Object)) As String
        Dim k = 0
        ' Flags, width and precision are matched but ignored. %x and %o produce plain decimal
        ' text, unlike SQL Server's RAISERROR, which formats them in hex and octal.
        Return Text.RegularExpressions.Regex.Replace(fmt, "%[-+ 0#]*\d*(\.\d+)?[hl]?([sdiuxXo])", Function(m)
                                                                                                     If k >= args.Count Then Return "(null)"
                                                                                                     k += 1
                                                                                                     Return Convert.ToString(If(args(k - 1), "(null)"), Globalization.CultureInfo.InvariantCulture)
                                                                                                 End Function)
    End Function

    Private Function GetTr(s As Stmt) As Translation
        If s.Tr IsNot Nothing Then Return DirectCast(s.Tr, Translation)
        Dim tr = Tx.Translate(s.Toks, Me)
        If Not tr.NoCache Then s.Tr = tr
        Return tr
    End Function

    Private Sub ExecSql(s As Stmt)
        Dim tr = GetTr(s)
        For Each x In tr.Before : Raw(x) : Next
        If tr.Pre IsNot Nothing Then AssignRow(tr.Pre.Assign, RunTr(tr.Pre))
        If tr.InsertExec IsNot Nothing Then
            Dim saved = Outs
            Outs = New List(Of SqlOutput)
            Try
                Exec1(tr.InsertExec)
            Finally
                Dim got = Outs
                Outs = saved
                For Each o In got
                    If o.Kind = SqlOutputKind.ResultSet Then
                        Dim n = 0
                        For Each row In o.ResultSet.Rows
                            Dim ins As New Translation With {.Sql = tr.Sql & " values (" & String.Join(", ", row.Select(Function(v, k) "$" & (k + 1))) & ")"}
                            For Each v In row
                                ins.Params.Add(New NpgsqlParameter With {.Value = If(TypeOf v Is DateTime, DateTime.SpecifyKind(CDate(v), DateTimeKind.Unspecified), v)})
                            Next
                            RunTr(ins) : n += 1
                        Next
                        RowCount = n
                        If Not NoCount Then Outs.Add(New SqlOutput With {.Kind = SqlOutputKind.RowCount, .RowCount = n})
                    ElseIf o.Kind <> SqlOutputKind.RowCount Then
                        Outs.Add(o)
                    End If
                Next
            End Try
            Return
        End If
        If tr.Sql IsNot Nothing Then
            Dim rs = RunTr(tr, tr.Mode = TrMode.Rows)
            Select Case tr.Mode
                Case TrMode.Rows : Outs.Add(New SqlOutput With {.Kind = SqlOutputKind.ResultSet, .ResultSet = rs, .RowCount = rs.Rows.Count})
                Case TrMode.Assign : AssignRow(tr.Assign, rs)
                Case Else : If tr.Dml AndAlso Not NoCount Then Outs.Add(New SqlOutput With {.Kind = SqlOutputKind.RowCount, .RowCount = RowCount})
            End Select
        End If
        For Each x In tr.After : Raw(x) : Next
        If tr.TempTable IsNot Nothing Then Frame.Temps.Add(tr.TempTable) : TempUsed = True
        If tr.Ddl Then Engine.ColInfo.Clear()
        If tr.DropDb Then Engine.ClearProcs()
    End Sub

    ' ---------- procedures ----------
    Private Sub CreateProc(s As Stmt)
        Dim d = Parser.ParseProc(s.Text)
        d.Schema = Schema
        If s.Op = "create" AndAlso Engine.GetProc(Conn, Schema, d.Name) IsNot Nothing Then Throw New TSqlError(2714, $"There is already an object named '{d.Name}' in the database.")
        If s.Op = "alter" AndAlso Engine.GetProc(Conn, Schema, d.Name) Is Nothing Then Throw New TSqlError(208, $"Invalid object name '{d.Name}'.")
        Engine.SaveProc(Conn, d)
    End Sub

    Private Function Invoke(d As ProcDef, args As List(Of ArgIn), ByRef status As Integer) As Dictionary(Of String, VarSlot)
        If NestLevel >= 32 Then Throw New TSqlError(217, "Maximum stored procedure, function, trigger, or view nesting level exceeded (limit 32).", True)
        Dim f As New Frame, pos = 0
        For Each a In args
            Dim p As ProcParam
            If a.Name Is Nothing Then
                If pos >= d.Params.Count Then Throw New TSqlError(8144, $"Procedure or function {d.Name} has too many arguments specified.")
                p = d.Params(pos) : pos += 1
            Else
                Dim an = If(a.Name.StartsWith("@"), a.Name, "@" & a.Name).ToLowerInvariant()
                p = d.Params.Find(Function(x) x.Name = an)
                If p Is Nothing Then Throw New TSqlError(8145, $"{a.Name} is not a parameter for procedure {d.Name}.")
            End If
            a.Param = p.Name
            If a.HasValue Then f.Vars(p.Name) = New VarSlot With {.Type = p.Type, .Value = p.Type.Conv(a.Value)}
        Next
        For Each p In d.Params
            If f.Vars.ContainsKey(p.Name) Then Continue For
            If p.Def Is Nothing AndAlso Not args.Any(Function(a) a.Param = p.Name) Then Throw New TSqlError(201, $"Procedure or function '{d.Name}' expects parameter '{p.Name}', which was not supplied.")
            f.Vars(p.Name) = New VarSlot With {.Type = p.Type, .Value = If(p.Def Is Nothing, Nothing, p.Type.Conv(ConstValue(p.Def)))}
        Next
        Dim saved = Frame, savedNoCount = NoCount, savedDb = DbName
        If d.Schema IsNot Nothing AndAlso d.Schema <> Schema Then UseDb(d.Schema)
        Frame = f : NestLevel += 1
        Try
            status = If(Run(d.Body) = Flow.Return, ReturnValue, 0)
        Finally
            For Each t In f.Temps.Concat(f.TableVars)
                Try : Raw("drop table if exists " & t) : Catch : End Try
            Next
            Frame = saved : NoCount = savedNoCount : NestLevel -= 1
            If DbName <> savedDb Then UseDb(savedDb)
        End Try
        Return d.Params.Where(Function(p) p.IsOut).ToDictionary(Function(p) p.Name, Function(p) f.Vars(p.Name))
    End Function

    ''' <summary>Calls a procedure by name (db.dbo.x, db..x, dbo.x, [x]) or a system procedure.</summary>
    Private Function CallByName(name As String, args As List(Of ArgIn), ByRef status As Integer) As Dictionary(Of String, VarSlot)
        Dim parts = name.Replace("[", "").Replace("]", "").Split("."c)
        Dim nm = parts(parts.Length - 1).ToLowerInvariant(), sch = Schema
        ' The schema (owner) part of the name is never used, so dbo.x and other.x find the same
        ' procedure. A three-part name only selects the database, whereas SQL Server keeps schemas
        ' distinct.
        If parts.Length >= 3 AndAlso parts(parts.Length - 3) <> "" Then sch = parts(parts.Length - 3).ToLowerInvariant()
        Select Case nm
            Case "sp_executesql"
                If args.Count = 0 Then Throw New TSqlError(201, "Procedure or function 'sp_executesql' expects parameter '@statement', which was not supplied.")
                Dim d As New ProcDef With {.Name = nm, .Schema = Schema, .Body = Engine.ParseCached(Convert.ToString(args(0).Value))}
                If args.Count > 1 AndAlso args(1).Value IsNot Nothing AndAlso args(1).Name Is Nothing Then d.Params = Parser.ParseDeclList(Convert.ToString(args(1).Value))
                Dim rest = args.Skip(If(args.Count > 1 AndAlso args(1).Name Is Nothing, 2, 1)).ToList()
                Return Invoke(d, rest, status)
            Case "sp_xml_preparedocument"
                Dim doc As New Xml.XmlDocument
                Try
                    ' Only the XML text argument is read. An optional third argument carrying
                    ' namespace declarations, which SQL Server accepts, is ignored.
                    doc.LoadXml(Convert.ToString(args(1).Value).TrimStart(ChrW(&HFEFF)))
                Catch ex As Xml.XmlException
                    Throw New TSqlError(6602, "The error description is '" & ex.Message & "'.")
                End Try
                NextDoc += 1 : XmlDocs(NextDoc) = doc
                args(0).Param = "@hdoc"
                Return New Dictionary(Of String, VarSlot) From {{"@hdoc", New VarSlot With {.Type = SqlType.Parse("int"), .Value = NextDoc}}}
            Case "sp_xml_removedocument"
                ' An unknown handle is silently ignored here. SQL Server raises error 6607 for an
                ' invalid handle.
                XmlDocs.Remove(Convert.ToInt32(args(0).Value))
                Return New Dictionary(Of String, VarSlot)
        End Select
        Dim def = Engine.GetProc(Conn, sch, nm)
        If def Is Nothing Then Throw New TSqlError(2812, $"Could not find stored procedure '{name}'.")
        Return Invoke(def, args, status)
    End Function

    Private Sub ExecProc(s As Stmt)
        Dim name = If(s.Name.StartsWith("@"), Convert.ToString(GetVar(s.Name).Value), s.Name)
        Dim args = s.Args.Select(Function(a) New ArgIn With {.Name = a.Name, .IsOut = a.IsOut, .HasValue = Not a.Value(0).W("default"),
                                                              .Value = If(a.Value(0).W("default"), Nothing, ConstValue(a.Value))}).ToList()
        Dim status = 0
        Dim res = CallByName(name, args, status)
        For k = 0 To args.Count - 1
            If args(k).IsOut AndAlso s.Args(k).Value(0).K = TK.Var AndAlso args(k).Param IsNot Nothing AndAlso res.ContainsKey(args(k).Param) Then
                SetVar(s.Args(k).Value(0).L, res(args(k).Param).Value)
            End If
        Next
        If s.Op IsNot Nothing Then SetVar(s.Op, status)
    End Sub

    Private Sub Dynamic(sql As String)
        Dim status = 0
        Invoke(New ProcDef With {.Name = "(dynamic)", .Schema = Schema, .Body = Engine.ParseCached(sql)}, New List(Of ArgIn), status)
    End Sub

    Private Sub Backup(s As Stmt)
        ' Only BACKUP DATABASE ... TO DISK does anything. Other BACKUP forms, a missing DISK
        ' clause and any WITH options are ignored without an error.
        If Not s.Toks(1).W("database") Then Return
        Dim k = 2
        Dim db = If(s.Toks(k).K = TK.Var, Convert.ToString(GetVar(s.Toks(k).L).Value), s.Toks(k).T)
        While k < s.Toks.Count - 1 AndAlso Not s.Toks(k).W("disk") : k += 1 : End While
        If k >= s.Toks.Count - 2 Then Return
        k += 2
        Dim file = If(s.Toks(k).K = TK.Var, Convert.ToString(GetVar(s.Toks(k).L).Value), s.Toks(k).T).Replace("\"c, "/"c)
        Engine.Dump(db.ToLowerInvariant(), file)
    End Sub

    ' ---------- ISqlSession ----------
    Private Function Top(body As Action) As List(Of SqlOutput)
        Outs = New List(Of SqlOutput)
        Frame = New Frame
        NestLevel = 0 : TryDepth = 0
        Try
            body()
        Catch ex As BatchAbort
        Catch ex As Exception
            AddError(ToTSql(ex))
        Finally
            For Each t In Frame.TableVars
                Try : Raw("drop table if exists " & t) : Catch : End Try
            Next
        End Try
        Return Outs
    End Function

    Public Function ExecuteBatch(sql As String) As List(Of SqlOutput) Implements ISqlSession.ExecuteBatch
        Return Top(Sub() Run(Parser.Batch(sql)))
    End Function

    Public Function ExecuteRpc(procName As String, params As List(Of SqlParam)) As List(Of SqlOutput) Implements ISqlSession.ExecuteRpc
        Return Top(Sub()
                       Dim args = params.Select(Function(p) New ArgIn With {.Name = If(String.IsNullOrEmpty(p.Name), Nothing, p.Name), .IsOut = p.IsOutput,
                                                                            .Value = If(TypeOf p.Value Is String, CStr(p.Value).TrimEnd(" "c), If(TypeOf p.Value Is DBNull, Nothing, p.Value))}).ToList()
                       Dim status = 0
                       Dim res = CallByName(procName, args, status)
                       Outs.Add(New SqlOutput With {.Kind = SqlOutputKind.ReturnStatus, .ReturnStatus = status})
                       For k = 0 To params.Count - 1
                           If Not params(k).IsOutput OrElse args(k).Param Is Nothing OrElse Not res.ContainsKey(args(k).Param) Then Continue For
                           Dim v = res(args(k).Param)
                           Outs.Add(New SqlOutput With {.Kind = SqlOutputKind.OutputParam, .Param = New SqlParam With {.Name = params(k).Name, .IsOutput = True,
                                    .Value = If(v.Value, DBNull.Value), .DataType = v.Type.NetType()}})
                       Next
                   End Sub)
    End Function

    Public Sub BeginTransaction() Implements ISqlSession.BeginTransaction
        If TranCount = 0 Then Raw("begin")
        TranCount += 1
    End Sub

    Public Sub CommitTransaction() Implements ISqlSession.CommitTransaction
        If TranCount = 0 Then Throw New TSqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        TranCount -= 1
        If TranCount = 0 Then Raw("commit") : Savepoints.Clear()
    End Sub

    Public Sub RollbackTransaction() Implements ISqlSession.RollbackTransaction
        If TranCount = 0 Then Throw New TSqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        TranCount = 0 : Savepoints.Clear()
        Raw("rollback")
    End Sub

    Public Sub Reset() Implements ISqlSession.Reset
        If TranCount > 0 Then RollbackTransaction()
        If TempUsed Then Raw("discard temp") : TempUsed = False
        XmlDocs.Clear() : NoCount = False : Frame = New Frame
        If DbName <> LoginDb Then UseDb(LoginDb)
    End Sub

    Public Sub Close() Implements ISqlSession.Close
        Try
            If TranCount > 0 Then RollbackTransaction()
        Catch
        End Try
        Conn.Dispose()
    End Sub
End Class
