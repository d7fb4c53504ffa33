' SQL Server stand-in (not the real SQL Server): the TDS 7.4 listener and one client connection.
' Requests are taken apart here and handed to the T-SQL engine (ISqlSession); its outputs go back as TDS tokens.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class TdsServer
    Shared ReadOnly PreloginReply As Byte() = {0, 0, &H1A, 0, 6, 1, 0, &H20, 0, 1, 2, 0, &H21, 0, 1, 3, 0, &H22, 0, 0, 4, 0, &H22, 0, 1, &HFF,
        &HF, 0, 7, &HD0, 0, 0, 2, 0, 0}
    Shared ReadOnly ProcIds As String() = {"", "sp_cursor", "sp_cursoropen", "sp_cursorprepare", "sp_cursorexecute", "sp_cursorprepexec",
        "sp_cursorunprepare", "sp_cursorfetch", "sp_cursoroption", "sp_cursorclose", "sp_executesql", "sp_prepare", "sp_execute",
        "sp_prepexec", "sp_prepexecrpc", "sp_unprepare"}
    Shared txCounter As Long
    ReadOnly client As TcpClient, s As NetworkStream
    Dim session As ISqlSession, packetSize As Integer = 4096, txDesc As Byte() = New Byte(7) {}

    Public Shared Sub Serve(port As Integer)
        Dim l As New TcpListener(IPAddress.Loopback, port)
        l.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," & port)
        Do
            Dim conn As New TdsServer(l.AcceptTcpClient())
            Dim t As New Thread(AddressOf conn.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    Sub New(c As TcpClient)
        client = c : s = c.GetStream()
    End Sub

    Sub Run()
        Try
            Do
                Dim type As Byte, status As Byte
                Dim data = ReadMessage(type, status)
                If data Is Nothing Then Exit Do
                Dim w As New TdsWriter()
                Try
                    Handle(w, type, status, data)
                Catch ex As Exception
                    Console.Error.WriteLine("stand-in: " & ex.ToString())
                    w = New TdsWriter()
                    ' Every failure goes back as error 50000 at severity 16, not as the specific
                    ' error number the real server would report.
                    w.Message(&HAA, 50000, 1, 16, ex.Message, "")
                    w.Done(&HFD, 2, 0, 0)
                End Try
                Send(w.ToArray())
            Loop
        Catch ex As IOException
        Finally
            Try
                If session IsNot Nothing Then session.Close()
            Catch ex As Exception
            End Try
            client.Close()
        End Try
    End Sub

    ''' <summary>Reads one message, putting its packets back together; Nothing at the end of the stream.</summary>
    Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim ms As New MemoryStream(), h(7) As Byte, first = True
        Do
            If Not ReadFull(h) Then Return Nothing
            If first Then type = h(0) : status = h(1) : first = False
            Dim b((CInt(h(2)) << 8 Or h(3)) - 9) As Byte
            If Not ReadFull(b) Then Return Nothing
            ms.Write(b, 0, b.Length)
        Loop Until (h(1) And 1) <> 0
        Return ms.ToArray()
    End Function

    Function ReadFull(b As Byte()) As Boolean
        Dim got = 0
        While got < b.Length
            Dim k = s.Read(b, got, b.Length - got)
            If k <= 0 Then Return False
            got += k
        End While
        Return True
    End Function

    ''' <summary>Sends a reply as type-4 packets of the negotiated size.</summary>
    Sub Send(body As Byte())
        Dim pos = 0, id = 1
        Do
            Dim n = Math.Min(packetSize - 8, body.Length - pos)
            Dim p(n + 7) As Byte
            ' The header's SPID bytes stay zero in every packet, whereas the real server puts the
            ' session's id there.
            p(0) = 4 : p(1) = If(pos + n = body.Length, 1, 0) : p(2) = CByte((n + 8) >> 8) : p(3) = CByte((n + 8) And 255) : p(6) = CByte(id And 255)
            Array.Copy(body, pos, p, 8, n)
            s.Write(p, 0, p.Length)
            pos += n : id += 1
        Loop Until pos = body.Length
    End Sub

    Sub Handle(w As TdsWriter, type As Byte, status As Byte, data As Byte())
        Select Case type
            Case &H12 : w.Write(PreloginReply) : Return
            Case &H10 : Login(w, data) : Return
            Case 6 : w.Done(&HFD, &H20, 0, 0) : Return
        End Select
        If (status And 8) <> 0 Then session.Reset()
        Dim r As New TdsReader(data, BitConverter.ToInt32(data, 0))  ' past ALL_HEADERS
        Select Case type
            Case 1 : Batch(w, Encoding.Unicode.GetString(data, r.Pos, data.Length - r.Pos))
            Case 3 : Rpc(w, r)
            Case &HE : Tm(w, r)
            Case Else : Throw New NotSupportedException("TDS message type " & type)
        End Select
    End Sub

    ''' <summary>
    ''' No user name or password is read or checked: any login whose database opens is accepted,
    ''' unlike the real server, which authenticates it.
    ''' </summary>
    Sub Login(w As TdsWriter, d As Byte())
        packetSize = Math.Min(Math.Max(BitConverter.ToInt32(d, 8), 512), 32767)
        Dim db = Encoding.Unicode.GetString(d, BitConverter.ToUInt16(d, 68), BitConverter.ToUInt16(d, 70) * 2)
        If db = "" Then db = "master"
        Try
            session = Engine.OpenSession(db)
        Catch ex As Exception
            Console.Error.WriteLine("stand-in: login to " & db & ": " & ex.ToString())
            w.Message(&HAA, 18456, 1, 14, "Login failed: " & ex.Message, "")
            w.Done(&HFD, 2, 0, 0) : Return
        End Try
        w.EnvChange(1, db, "master")
        w.EnvChange(7, TdsType.Collation, New Byte() {})
        w.Write(CByte(&HAD)) : w.Write(CUShort(50)) : w.Write(CByte(1)) : w.Write(New Byte() {&H74, 0, 0, 4})
        w.BVarChar("Microsoft SQL Server") : w.Write(New Byte() {15, 0, 7, &HD0})
        w.EnvChange(4, packetSize.ToString(), packetSize.ToString())
        w.Done(&HFD, 0, 0, 0)
    End Sub

    Sub Batch(w As TdsWriter, sql As String)
        Dim db = session.Database
        Dim outs = session.ExecuteBatch(sql)
        If Not String.Equals(db, session.Database, StringComparison.OrdinalIgnoreCase) Then w.EnvChange(1, session.Database, db)
        WriteOutputs(w, outs, &HFD, "", Nothing, Nothing)
        w.FinalDone()
    End Sub

    ''' <summary>One or more RPCs (separated by a batch flag byte), each answered up to its DONEPROC.</summary>
    Sub Rpc(w As TdsWriter, r As TdsReader)
        Do
            Dim n = r.U16()
            Dim name = If(n = &HFFFF, ProcIds(r.U16()), r.Text(n))
            ' Option flags such as recompile are skipped and have no effect here, while the real
            ' server acts on them.
            r.U16()  ' option flags
            Dim ps As New List(Of SqlParam), ts As New List(Of TdsType)
            Do While Not r.AtEnd AndAlso r.Data(r.Pos) < &H80
                Dim p As New SqlParam With {.Name = r.Text(r.U8())}
                p.IsOutput = (r.U8() And 1) <> 0
                Dim t = TdsType.Read(r)
                p.Value = t.ReadValue(r) : p.DataType = t.NetType
                ps.Add(p) : ts.Add(t)
            Loop
            If Not r.AtEnd Then r.Pos += 1
            Dim err = WriteOutputs(w, session.ExecuteRpc(name, ps), &HFF, name, ps, ts)
            w.Done(&HFE, If(err, 2, 0) Or If(r.AtEnd, 0, 1), &HE0, 0)
        Loop Until r.AtEnd
    End Sub

    ''' <summary>Transaction manager: begin (5), commit (7), rollback (8), each with its ENVCHANGE.</summary>
    Sub Tm(w As TdsWriter, r As TdsReader)
        ' Request types other than 5, 7 and 8, a save point among them, get a plain DONE and
        ' nothing is done. The isolation level and flags that follow the type are not read, unlike
        ' on the real server.
        Select Case r.U16()
            Case 5
                session.BeginTransaction()
                txDesc = BitConverter.GetBytes(Interlocked.Increment(txCounter))
                w.EnvChange(8, txDesc, New Byte() {})
            Case 7 : session.CommitTransaction() : w.EnvChange(9, New Byte() {}, txDesc)
            Case 8 : session.RollbackTransaction() : w.EnvChange(10, New Byte() {}, txDesc)
        End Select
        w.Done(&HFD, 0, 0, 0)
    End Sub

    ''' <summary>Writes the engine's outputs as tokens; statement DONEs use the token given (DONE or DONEINPROC).
    ''' For an RPC (params given) a RETURNSTATUS is always written, before the output parameters. Returns whether an error was among them.</summary>
    Shared Function WriteOutputs(w As TdsWriter, outs As List(Of SqlOutput), tok As Byte, proc As String, params As List(Of SqlParam), types As List(Of TdsType)) As Boolean
        Dim err = False, statusDone = False
        For Each o In outs
            Select Case o.Kind
                Case SqlOutputKind.ResultSet
                    WriteResultSet(w, o.ResultSet)
                    w.Done(tok, &H11, &HC1, o.ResultSet.Rows.Count)
                Case SqlOutputKind.RowCount : w.Done(tok, &H11, &HC3, o.RowCount)
                Case SqlOutputKind.Message : w.Message(&HAB, 0, 1, 0, o.Message, proc)
                Case SqlOutputKind.Error
                    w.Message(&HAA, o.ErrorNumber, o.State, o.Severity, o.Message, proc)
                    w.Done(tok, 3, 0, 0) : err = True
                Case SqlOutputKind.ReturnStatus
                    w.Write(CByte(&H79)) : w.Write(o.ReturnStatus) : statusDone = True
                Case SqlOutputKind.OutputParam
                    If params Is Nothing Then Continue For
                    If Not statusDone Then w.Write(CByte(&H79)) : w.Write(0) : statusDone = True
                    Dim i = params.FindIndex(Function(p) String.Equals(p.Name, o.Param.Name, StringComparison.OrdinalIgnoreCase))
                    If i < 0 Then Continue For
                    Dim t = types(i).ForOutput()
                    w.Write(CByte(&HAC)) : w.Write(CUShort(i)) : w.BVarChar(params(i).Name) : w.Write(CByte(1)) : w.Write(0) : w.Write(CUShort(9))
                    t.WriteTypeInfo(w) : t.WriteValue(w, o.Param.Value)
            End Select
        Next
        If params IsNot Nothing AndAlso Not statusDone Then w.Write(CByte(&H79)) : w.Write(0)
        Return err
    End Function

    Shared Sub WriteResultSet(w As TdsWriter, rs As SqlResultSet)
        Dim types = rs.Columns.Select(Function(c, i) TdsType.ForColumn(c, rs.Rows, i)).ToList()
        w.Write(CByte(&H81)) : w.Write(CUShort(types.Count))
        For i = 0 To types.Count - 1
            Dim name = If(rs.Columns(i).Name, "")
            w.Write(0) : w.Write(CUShort(9)) : types(i).WriteTypeInfo(w) : w.BVarChar(If(name.Length > 128, name.Substring(0, 128), name))
        Next
        For Each row In rs.Rows
            w.Write(CByte(&HD1))
            For i = 0 To types.Count - 1
                types(i).WriteValue(w, row(i))
            Next
        Next
    End Sub
End Class
