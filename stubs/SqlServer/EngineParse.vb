' SQL Server stand-in (not the real SQL Server): splits T-SQL into statements and control flow.

Public Enum SK
    Block
    [If]
    [While]
    Break
    [Continue]
    [Return]
    [Declare]
    SetVar
    SetNocount
    NoOp
    Sql
    Exec
    ExecDyn
    BeginTran
    Commit
    Rollback
    SaveTran
    TryCatch
    Print
    RaiseError
    [Throw]
    CursorDecl
    Open
    Fetch
    Close
    Deallocate
    CreateProc
    DropProc
    Use
    Backup
    Label
    [Goto]
    Unsupported
End Enum

Public Class VarDecl
    Public Name As String, Type As SqlType, Init As List(Of Tok), TableDef As List(Of Tok)
End Class

Public Class ExecArg
    Public Name As String, Value As List(Of Tok), IsOut As Boolean
End Class

Public Class Stmt
    Public K As SK, Line As Integer
    Public Toks As List(Of Tok)
    Public Body As List(Of Stmt), Alt As List(Of Stmt)
    Public Name As String, Op As String, Text As String
    Public Decls As List(Of VarDecl)
    Public Args As List(Of ExecArg)
    Public Names As List(Of String)
    Public Tr As Object     ' cached translation
End Class

Public Class ProcParam
    Public Name As String, Type As SqlType, Def As List(Of Tok), IsOut As Boolean
End Class

Public Class ProcDef
    Public Name As String, Schema As String, Text As String
    Public Params As New List(Of ProcParam)
    Public Body As List(Of Stmt)
End Class

Public Class Parser
    Public Shared ReadOnly StmtKw As New HashSet(Of String)(("select insert update delete declare set if else while begin end return print raiserror exec execute open close " &
        "deallocate fetch create alter drop truncate commit rollback save break continue goto use backup dbcc throw merge waitfor restore go with").Split(" "c))
    Private T As List(Of Tok), i As Integer, Src As String

    Public Sub New(src As String)
        Me.Src = src : T = Lex(src)
    End Sub

    Public Shared Function Batch(src As String) As List(Of Stmt)
        Return New Parser(src).ParseAll(True)
    End Function

    Private ReadOnly Property Cur As Tok
        Get
            Return T(i)
        End Get
    End Property
    Private Function Peek(k As Integer) As Tok
        Return T(Math.Min(i + k, T.Count - 1))
    End Function
    Private Function Take() As Tok
        Dim r = T(i)
        If i < T.Count - 1 Then i += 1
        Return r
    End Function
    Private Function Accept(w As String) As Boolean
        If Cur.W(w) Then i += 1 : Return True
        Return False
    End Function
    Private Sub Expect(w As String)
        If Not Accept(w) Then Throw Syntax()
    End Sub
    Private Function Syntax() As TSqlError
        If Engine.Trace Then Console.Error.WriteLine($"syntax error at line {Cur.Line}: {Src.Substring(Math.Max(0, Cur.Pos - 80), Math.Min(80, Cur.Pos))}<<<")
        Return New TSqlError(102, If(Cur.K = TK.EOF, "Incorrect syntax near the end of the batch.", $"Incorrect syntax near '{Cur.T}'."), True)
    End Function
    ''' <summary>Tokens a..b-1 as a list ending with an EOF token.</summary>
    Private Function Slice(a As Integer, b As Integer) As List(Of Tok)
        Dim r = T.GetRange(a, b - a)
        r.Add(New Tok With {.K = TK.EOF, .T = "", .L = "", .Pos = T(b).Pos})
        Return r
    End Function

    Public Function ParseAll(Optional first As Boolean = False) As List(Of Stmt)
        Dim r As New List(Of Stmt)
        While Cur.K <> TK.EOF
            Dim s = ParseStmt(first)
            first = False
            If s IsNot Nothing Then r.Add(s)
        End While
        Return r
    End Function

    ''' <summary>End (exclusive) of a statement or expression that starts at j, found at the next statement keyword at depth 0.</summary>
    Private Function ScanEnd(kind As String, j As Integer) As Integer
        Dim depth = 0, cs = 0, seenSel = False, seenSet = False, i0 = j
        While T(j).K <> TK.EOF
            Dim x = T(j)
            If x.K = TK.Op Then
                If x.T = "(" Then
                    depth += 1
                ElseIf x.T = ")" Then
                    depth -= 1
                    If depth < 0 Then Exit While
                ElseIf depth = 0 AndAlso (x.T = ";" OrElse (x.T = "," AndAlso kind = "item")) Then
                    Exit While
                End If
            ElseIf x.K = TK.Word AndAlso depth = 0 AndAlso T(j + 1).O(":") Then
                Exit While
            ElseIf x.K = TK.Word AndAlso depth = 0 Then
                Dim p = If(j > 0, T(j - 1).L, "")
                Select Case x.L
                    Case "case" : cs += 1
                    Case "values" : seenSel = True
                    Case "end" : If cs > 0 Then cs -= 1 Else Exit While
                    Case "else" : If cs = 0 Then Exit While
                    Case "select"
                        If p = "union" OrElse p = "all" OrElse p = "except" OrElse p = "intersect" OrElse p = "for" Then
                        ElseIf (kind = "insert" OrElse kind = "with") AndAlso Not seenSel Then
                            seenSel = True
                        Else
                            Exit While
                        End If
                    Case "exec", "execute" : If kind = "insert" AndAlso Not seenSel Then seenSel = True Else Exit While
                    Case "set" : If kind = "update" AndAlso Not seenSet Then seenSet = True Else Exit While
                    Case "insert", "delete", "update"
                        If (p = "on" OrElse p = "for") AndAlso (kind = "create" OrElse kind = "alter") Then
                        ElseIf kind = "with" AndAlso Not seenSel Then
                            seenSel = True : If x.L = "update" Then kind = "update"
                        Else
                            Exit While
                        End If
                    Case "alter", "drop" : If Not (kind = "alter" AndAlso (T(j + 1).W("column") OrElse T(j + 1).W("constraint"))) Then Exit While
                    Case "with" : If T(j + 1).K = TK.Word AndAlso T(j + 2).W("as") Then Exit While
                    Case "if" : If Not (kind = "drop" AndAlso T(j + 1).W("exists") AndAlso j = i0 + 1) Then Exit While
                    Case Else : If StmtKw.Contains(x.L) Then Exit While
                End Select
            End If
            j += 1
        End While
        Return j
    End Function

    Private Function ExprToks(kind As String) As List(Of Tok)
        Dim a = i, e = ScanEnd(kind, i)
        If e = a Then Throw Syntax()
        i = e
        Return Slice(a, e)
    End Function

    Private Function StartsExpr() As Boolean
        Return Cur.K <> TK.EOF AndAlso Not Cur.O(";") AndAlso Not (Cur.K = TK.Word AndAlso (StmtKw.Contains(Cur.L) OrElse Peek(1).O(":")))
    End Function

    Private Function Required() As Stmt
        Do
            If Cur.K = TK.EOF Then Throw Syntax()
            Dim s = ParseStmt()
            If s IsNot Nothing Then Return s
        Loop
    End Function

    Private Function UntilEnd(word As String) As List(Of Stmt)
        Dim r As New List(Of Stmt)
        While Not (Cur.W("end") AndAlso (word Is Nothing OrElse Peek(1).W(word)))
            If Cur.K = TK.EOF OrElse Cur.W("end") Then Throw Syntax()
            Dim s = ParseStmt()
            If s IsNot Nothing Then r.Add(s)
        End While
        Take()
        If word IsNot Nothing Then Take()
        Return r
    End Function

    Private Sub TranName()
        If Cur.K = TK.Var OrElse (Cur.K = TK.Word AndAlso Not StmtKw.Contains(Cur.L) AndAlso Not Peek(1).O(":")) OrElse Cur.K = TK.QIdent Then Take()
    End Sub

    Public Function ParseType() As SqlType
        Dim nm = Take()
        If nm.K <> TK.Word AndAlso nm.K <> TK.QIdent Then i -= 1 : Throw Syntax()
        Dim name = nm.L
        If name = "double" Then Accept("precision")
        If name = "national" Then name = "n" & Take().L
        If name = "char" OrElse name = "character" Then If Accept("varying") Then name = "varchar"
        Dim args As New List(Of String)
        If Cur.O("(") Then
            Take()
            While Not Cur.O(")")
                If Cur.K = TK.EOF Then Throw Syntax()
                If Not Cur.O(",") Then args.Add(Cur.T)
                Take()
            End While
            Take()
        End If
        Return SqlType.Parse(name, args)
    End Function

    ''' <summary>A possibly multi-part name (db.schema.name, db..name, [x]) as written, without brackets.</summary>
    Public Function ParseName() As String
        Dim s = ""
        Do
            If Cur.K = TK.Word OrElse Cur.K = TK.QIdent Then s &= Take().T
            If Not Cur.O(".") Then Exit Do
            s &= Take().T
        Loop
        If s = "" Then Throw Syntax()
        ' A ;number suffix, as in a numbered procedure group, is consumed and dropped. So name;1
        ' and name;2 give the same name here, unlike SQL Server, which keeps them as separate
        ' procedures in one group.
        If Cur.O(";") AndAlso Peek(1).K = TK.Num Then Take() : Take()
        Return s
    End Function

    Public Function ParseParams(Optional stopAtAs As Boolean = False) As List(Of ProcParam)
        Dim r As New List(Of ProcParam), paren = Cur.O("(")
        If paren Then Take()
        While Cur.K = TK.Var
            Dim p As New ProcParam With {.Name = Take().L}
            Accept("as")
            p.Type = ParseType()
            Accept("varying")
            If Cur.O("=") Then
                Take()
                Dim a = i
                If Cur.O("-") OrElse Cur.O("+") Then Take()
                Take()
                p.Def = Slice(a, i)
            End If
            ' READONLY is consumed but not recorded, and VARYING above is discarded as well. SQL
            ' Server requires READONLY on table-valued parameters, but this parser never checks
            ' for it.
            While Cur.W("output") OrElse Cur.W("out") OrElse Cur.W("readonly")
                If Take().L <> "readonly" Then p.IsOut = True
            End While
            r.Add(p)
            If Not Cur.O(",") Then Exit While
            Take()
        End While
        If paren AndAlso Cur.O(")") Then Take()
        Return r
    End Function

    Public Shared Function ParseProc(text As String) As ProcDef
        Dim p As New Parser(text), d As New ProcDef With {.Text = text}
        p.Take()
        If p.Accept("or") Then p.Expect("alter")
        If Not p.Accept("proc") Then p.Expect("procedure")
        Dim nm = p.ParseName().Split("."c)
        d.Name = nm(nm.Length - 1).ToLowerInvariant()
        d.Params = p.ParseParams()
        ' Procedure options after WITH, such as RECOMPILE or EXECUTE AS, are skipped up to AS and
        ' not kept on the ProcDef. FOR REPLICATION below is dropped too, whereas SQL Server
        ' applies these options.
        If p.Accept("with") Then
            While Not p.Cur.W("as") AndAlso p.Cur.K <> TK.EOF : p.Take() : End While
        End If
        If p.Accept("for") Then p.Accept("replication")
        p.Expect("as")
        d.Body = p.ParseAll()
        Return d
    End Function

    Public Shared Function ParseDeclList(text As String) As List(Of ProcParam)
        Dim p As New Parser(text)
        Dim r = p.ParseParams()
        If p.Cur.K <> TK.EOF Then Throw p.Syntax()
        Return r
    End Function

    Private Function ParseExec(s As Stmt) As Stmt
        If Cur.O("(") Then
            Dim a = i + 1, depth = 0, e = i
            Do
                If T(e).O("(") Then depth += 1
                If T(e).O(")") Then depth -= 1
                If T(e).K = TK.EOF Then Throw Syntax()
                If depth = 0 Then Exit Do
                e += 1
            Loop
            s.K = SK.ExecDyn : s.Toks = Slice(a, e) : i = e + 1
            Return s
        End If
        s.K = SK.Exec : s.Args = New List(Of ExecArg)
        If Cur.K = TK.Var AndAlso Peek(1).O("=") Then s.Op = Take().L : Take()
        If Cur.K = TK.Var Then s.Name = Take().L Else s.Name = ParseName()
        While Cur.K = TK.Str OrElse Cur.K = TK.Num OrElse Cur.K = TK.Var OrElse Cur.O("-") OrElse Cur.O("+") OrElse
              (Cur.K = TK.Word AndAlso Not StmtKw.Contains(Cur.L) AndAlso Not Peek(1).O(":"))
            Dim a As New ExecArg
            If Cur.K = TK.Var AndAlso Peek(1).O("=") Then a.Name = Take().L : Take()
            Dim st = i
            If Cur.O("-") OrElse Cur.O("+") Then Take()
            Take()
            a.Value = Slice(st, i)
            If Cur.W("output") OrElse Cur.W("out") Then Take() : a.IsOut = True
            s.Args.Add(a)
            If Not Cur.O(",") Then Exit While
            Take()
        End While
        Return s
    End Function

    Private Function ParseStmt(Optional first As Boolean = False) As Stmt
        Dim t0 = Cur, s As New Stmt With {.Line = t0.Line}
        If t0.O(";") Then Take() : Return Nothing
        If t0.K = TK.Word AndAlso Peek(1).O(":") AndAlso Not StmtKw.Contains(t0.L) Then
            Take() : Take() : s.K = SK.Label : s.Name = t0.L : Return s
        End If
        If t0.K <> TK.Word Then Throw Syntax()
        Select Case t0.L
            Case "begin"
                Take()
                ' BEGIN DISTRIBUTED TRAN gives the same BeginTran as a local one, where SQL Server
                ' would start a distributed transaction.
                If Accept("distributed") OrElse Cur.W("tran") OrElse Cur.W("transaction") Then
                    Take() : TranName() : s.K = SK.BeginTran : Return s
                End If
                If Accept("try") Then
                    s.K = SK.TryCatch : s.Body = UntilEnd("try")
                    Expect("begin") : Expect("catch")
                    s.Alt = UntilEnd("catch")
                    Return s
                End If
                s.K = SK.Block : s.Body = UntilEnd(Nothing)
            Case "if", "while"
                Take()
                s.K = If(t0.L = "if", SK.If, SK.While)
                s.Toks = ExprToks("expr")
                s.Body = New List(Of Stmt) From {Required()}
                If s.K = SK.If Then
                    Dim j = i
                    While T(j).O(";") : j += 1 : End While
                    If T(j).W("else") Then i = j + 1 : s.Alt = New List(Of Stmt) From {Required()}
                End If
            Case "break", "continue"
                Take() : s.K = If(t0.L = "break", SK.Break, SK.Continue)
            Case "return"
                Take() : s.K = SK.Return
                If StartsExpr() Then s.Toks = ExprToks("expr")
            Case "declare"
                Take()
                If Cur.K = TK.Word AndAlso (Peek(1).W("cursor") OrElse Peek(1).W("insensitive") OrElse Peek(1).W("scroll")) Then
                    s.K = SK.CursorDecl : s.Name = Take().L
                    While Not Cur.W("for")
                        If Cur.K = TK.EOF Then Throw Syntax()
                        Take()
                    End While
                    Take()
                    If Not Cur.W("select") Then Throw Syntax()
                    Dim a = i
                    i = ScanEnd("select", i + 1)
                    s.Toks = Slice(a, i)
                    Return s
                End If
                s.K = SK.[Declare] : s.Decls = New List(Of VarDecl)
                Do
                    If Cur.K <> TK.Var Then Throw Syntax()
                    Dim d As New VarDecl With {.Name = Take().L}
                    Accept("as")
                    If Accept("table") Then
                        Dim a = i, depth = 0
                        Do
                            If Cur.O("(") Then depth += 1
                            If Cur.O(")") Then depth -= 1
                            If Cur.K = TK.EOF Then Throw Syntax()
                            Take()
                        Loop While depth > 0
                        d.TableDef = Slice(a, i) : d.Type = SqlType.Parse("table")
                    Else
                        d.Type = ParseType()
                        If Cur.O("=") Then Take() : d.Init = ExprToks("item")
                    End If
                    s.Decls.Add(d)
                    If Not Cur.O(",") Then Exit Do
                    Take()
                Loop
            Case "set"
                Take()
                If Cur.K = TK.Var AndAlso Not Cur.L.StartsWith("@@") Then
                    s.K = SK.SetVar : s.Name = Take().L
                    If Cur.K <> TK.Op OrElse Not Cur.T.EndsWith("=") Then Throw Syntax()
                    Dim op = Take()
                    s.Toks = ExprToks("expr")
                    If op.T <> "=" Then
                        Dim e = s.Toks.Last()
                        s.Toks.RemoveAt(s.Toks.Count - 1)
                        s.Toks.InsertRange(0, {New Tok With {.K = TK.Var, .T = s.Name, .L = s.Name}, New Tok With {.K = TK.Op, .T = op.T.Substring(0, 1), .L = op.T.Substring(0, 1)},
                                               New Tok With {.K = TK.Op, .T = "(", .L = "("}})
                        s.Toks.Add(New Tok With {.K = TK.Op, .T = ")", .L = ")"}) : s.Toks.Add(e)
                    End If
                Else
                    ' Every SET option except NOCOUNT is classed NoOp here, for example SET
                    ' XACT_ABORT ON, while in SQL Server such options change session behavior.
                    s.K = If(Cur.W("nocount"), SK.SetNocount, SK.NoOp) : s.Text = Cur.L
                    Dim e = ScanEnd("set", i)
                    s.Name = T(e - 1).L : i = e
                End If
            Case "select", "insert", "update", "delete", "truncate", "merge", "with"
                Dim a = i
                Take()
                i = ScanEnd(t0.L, i)
                s.K = SK.Sql : s.Toks = Slice(a, i)
            Case "exec", "execute"
                Take() : Return ParseExec(s)
            Case "print"
                Take() : s.K = SK.Print : s.Toks = ExprToks("expr")
            Case "raiserror", "throw"
                Take() : s.K = If(t0.L = "throw", SK.Throw, SK.RaiseError) : s.Args = New List(Of ExecArg)
                Dim paren = Cur.O("(")
                If paren Then Take()
                If paren OrElse StartsExpr() Then
                    Do
                        s.Args.Add(New ExecArg With {.Value = ExprToks("item")})
                        If Not Cur.O(",") Then Exit Do
                        Take()
                    Loop
                End If
                If paren Then
                    If Not Cur.O(")") Then Throw Syntax()
                    Take()
                End If
                ' LOG, NOWAIT and SETERROR after WITH are consumed and discarded, so unlike in SQL
                ' Server they have no effect.
                If Accept("with") Then
                    Do : Take() : Loop While Cur.O(",") AndAlso Take() IsNot Nothing
                End If
            Case "open", "close", "deallocate"
                Take()
                s.K = If(t0.L = "open", SK.Open, If(t0.L = "close", SK.Close, SK.Deallocate))
                ' GLOBAL is accepted and dropped here and in FETCH below. A global and a local
                ' cursor of the same name are therefore not told apart, unlike in SQL Server.
                Accept("global")
                s.Name = Take().L
            Case "fetch"
                Take() : s.K = SK.Fetch : s.Op = "next"
                If Cur.W("next") OrElse Cur.W("prior") OrElse Cur.W("first") OrElse Cur.W("last") Then
                    s.Op = Take().L
                ElseIf Cur.W("absolute") OrElse Cur.W("relative") Then
                    s.Op = Take().L : s.Text = Take().T
                End If
                Accept("from") : Accept("global")
                s.Name = Take().L
                s.Names = New List(Of String)
                If Accept("into") Then
                    Do
                        s.Names.Add(Take().L)
                    Loop While Cur.O(",") AndAlso Take() IsNot Nothing
                End If
            Case "commit", "rollback"
                Take()
                s.K = If(t0.L = "commit", SK.Commit, SK.Rollback)
                If Accept("tran") OrElse Accept("transaction") OrElse Accept("work") Then
                End If
                If Cur.K = TK.Var OrElse (Cur.K = TK.Word AndAlso Not StmtKw.Contains(Cur.L) AndAlso Not Peek(1).O(":")) Then s.Name = Take().L
            Case "save"
                Take() : If Not Accept("tran") Then Expect("transaction")
                s.K = SK.SaveTran : s.Name = Take().L
            Case "goto"
                Take() : s.K = SK.Goto : s.Name = Take().L
            Case "use"
                Take() : s.K = SK.Use : s.Name = Take().T
            Case "create", "alter"
                Dim j = i + 1
                If T(j).W("or") AndAlso T(j + 1).W("alter") Then j += 2
                Dim what = T(j).L
                ' SQL Server raises error 111 unless CREATE PROCEDURE, VIEW, FUNCTION or TRIGGER
                ' is the first statement in the batch, but this parser accepts them after other
                ' statements.
                If what = "proc" OrElse what = "procedure" Then
                    s.K = SK.CreateProc : s.Text = Src.Substring(t0.Pos)
                    s.Op = If(t0.L = "create" AndAlso j = i + 3, "createoralter", t0.L)
                    i = T.Count - 1
                ElseIf what = "view" OrElse what = "function" OrElse what = "trigger" Then
                    s.K = If(what = "view", SK.Sql, SK.Unsupported) : s.Toks = Slice(i, T.Count - 1) : s.Name = what
                    i = T.Count - 1
                Else
                    Dim a = i
                    Take()
                    i = ScanEnd(t0.L, i)
                    s.K = If(what = "schema" OrElse what = "statistics", SK.NoOp, SK.Sql) : s.Toks = Slice(a, i)
                End If
            Case "drop"
                If Peek(1).W("proc") OrElse Peek(1).W("procedure") Then
                    Take() : Take() : s.K = SK.DropProc : s.Names = New List(Of String)
                    If Cur.W("if") AndAlso Peek(1).W("exists") Then Take() : Take() : s.Op = "ifexists"
                    Do
                        s.Names.Add(ParseName())
                    Loop While Cur.O(",") AndAlso Take() IsNot Nothing
                Else
                    Dim a = i
                    Take()
                    i = ScanEnd("drop", i)
                    ' DROP FUNCTION, TRIGGER and STATISTICS are classed NoOp here, as are CREATE
                    ' SCHEMA and CREATE STATISTICS above, whereas SQL Server would drop or create
                    ' those objects.
                    s.K = If(T(a + 1).W("function") OrElse T(a + 1).W("trigger") OrElse T(a + 1).W("statistics"), SK.NoOp, SK.Sql)
                    s.Toks = Slice(a, i)
                End If
            Case "backup", "dbcc", "waitfor", "go", "restore"
                Dim a = i
                Take()
                i = ScanEnd(t0.L, i)
                ' WAITFOR and DBCC are classed NoOp, so a WAITFOR DELAY does not pause here as it
                ' would in SQL Server, and RESTORE is marked Unsupported.
                s.K = If(t0.L = "backup", SK.Backup, If(t0.L = "restore", SK.Unsupported, SK.NoOp))
                s.Toks = Slice(a, i) : s.Name = t0.L
            Case Else
                If first Then Return ParseExec(s)
                Throw Syntax()
        End Select
        Return s
    End Function
End Class
