' SQL Server stand-in (not the real SQL Server): TDS data types - TYPE_INFO and values of RPC parameters,
' result columns and output parameters, and the byte reader/writer of messages.
Imports System.IO
Imports System.Numerics
Imports System.Text

''' <summary>Reads little-endian values from a message.</summary>
Public Class TdsReader
    Public Data As Byte(), Pos As Integer
    Public Sub New(data As Byte(), pos As Integer)
        Me.Data = data : Me.Pos = pos
    End Sub
    Public ReadOnly Property AtEnd As Boolean
        Get
            Return Pos >= Data.Length
        End Get
    End Property
    Public Function U8() As Byte
        Pos += 1 : Return Data(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2 : Return BitConverter.ToUInt16(Data, Pos - 2)
    End Function
    Public Function I32() As Integer
        Pos += 4 : Return BitConverter.ToInt32(Data, Pos - 4)
    End Function
    Public Function I64() As Long
        Pos += 8 : Return BitConverter.ToInt64(Data, Pos - 8)
    End Function
    Public Function Bytes(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Array.Copy(Data, Pos, b, 0, n) : Pos += n : Return b
    End Function
    Public Function Text(chars As Integer) As String
        Pos += chars * 2 : Return Encoding.Unicode.GetString(Data, Pos - chars * 2, chars * 2)
    End Function
End Class

''' <summary>Builds a reply: tokens written little-endian into memory.</summary>
Public Class TdsWriter
    Inherits BinaryWriter
    Dim lastDoneEnd As Long = -1, lastDoneStatus As Integer
    Public Sub New()
        MyBase.New(New MemoryStream())
    End Sub
    Public Function ToArray() As Byte()
        Return CType(BaseStream, MemoryStream).ToArray()
    End Function
    Public Sub BVarChar(s As String)
        Write(CByte(s.Length)) : Write(Encoding.Unicode.GetBytes(s))
    End Sub
    ''' <summary>DONE (FD), DONEPROC (FE), DONEINPROC (FF). Status: MORE 1, ERROR 2, COUNT &amp;H10, ATTN &amp;H20.</summary>
    Public Sub Done(token As Byte, status As Integer, curCmd As Integer, count As Long)
        Write(token) : Write(CUShort(status)) : Write(CUShort(curCmd)) : Write(count)
        lastDoneEnd = BaseStream.Position : lastDoneStatus = status
    End Sub
    ''' <summary>Closes a batch: the DONE just written loses its MORE bit, or a final DONE follows.</summary>
    Public Sub FinalDone()
        If lastDoneEnd <> BaseStream.Position Then Done(&HFD, 0, 0, 0) : Return
        Seek(CInt(lastDoneEnd - 12), SeekOrigin.Begin) : Write(CUShort(lastDoneStatus And Not 1)) : Seek(0, SeekOrigin.End)
    End Sub
    ''' <summary>ENVCHANGE; a String value goes as B_VARCHAR, a Byte() as B_VARBYTE.</summary>
    Public Sub EnvChange(type As Byte, newValue As Object, oldValue As Object)
        Dim b = Part(newValue).Concat(Part(oldValue)).ToArray()
        Write(CByte(&HE3)) : Write(CUShort(b.Length + 1)) : Write(type) : Write(b)
    End Sub
    Shared Function Part(v As Object) As Byte()
        Dim b = If(TypeOf v Is String, Encoding.Unicode.GetBytes(CStr(v)), CType(v, Byte()))
        Return New Byte() {CByte(If(TypeOf v Is String, b.Length \ 2, b.Length))}.Concat(b).ToArray()
    End Function
    ''' <summary>ERROR (AA) or INFO (AB).</summary>
    Public Sub Message(token As Byte, number As Integer, state As Byte, cls As Byte, msg As String, proc As String)
        If msg Is Nothing Then msg = ""
        If msg.Length > 4000 Then msg = msg.Substring(0, 4000)
        Dim server = "SQLSTANDIN"
        Write(token) : Write(CUShort(14 + 2 * (msg.Length + server.Length + proc.Length)))
        Write(number) : Write(state) : Write(cls) : Write(CUShort(msg.Length)) : Write(Encoding.Unicode.GetBytes(msg))
        BVarChar(server) : BVarChar(proc) : Write(1)
    End Sub
End Class

''' <summary>A TDS type: its TYPE_INFO, and how its values are read and written.</summary>
Public Class TdsType
    ''' <summary>
    ''' This one collation is sent for all character data, unlike the real server, which reports the
    ''' database's or the column's own collation.
    ''' </summary>
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Shared ReadOnly Base1900 As New DateTime(1900, 1, 1)
    Shared ReadOnly FixedIds As Byte() = {&H30, &H34, &H38, &H7F, &H32, &H3B, &H3E, &H3A, &H3D, &H3C, &H7A}
    Shared ReadOnly FixedAs As Byte() = {&H26, &H26, &H26, &H26, &H68, &H6D, &H6D, &H6F, &H6F, &H6E, &H6E}
    Shared ReadOnly FixedLen As Integer() = {1, 2, 4, 8, 1, 4, 8, 4, 8, 8, 4}
    Public Id As Byte, Size As Integer, Prec As Byte, Scale As Byte
    ''' <summary>A fixed-length type (INT4 etc.): its value has no length prefix. Id holds the nullable type.</summary>
    Public Fixed As Boolean

    Public Sub New(id As Byte, size As Integer, Optional prec As Byte = 0, Optional scale As Byte = 0)
        Me.Id = id : Me.Size = size : Me.Prec = prec : Me.Scale = scale
    End Sub

    Shared Function Cp() As Encoding
        Return Encoding.GetEncoding(1252)
    End Function

    ReadOnly Property IsUShortLen As Boolean
        Get
            Return Id = &HA5 OrElse Id = &HA7 OrElse Id = &HAD OrElse Id = &HAF OrElse Id = &HE7 OrElse Id = &HEF
        End Get
    End Property

    ReadOnly Property IsPlp As Boolean
        Get
            Return Id = &HF1 OrElse (IsUShortLen AndAlso Size = &HFFFF)
        End Get
    End Property

    ReadOnly Property TimeLen As Integer
        Get
            Return If(Scale <= 2, 3, If(Scale <= 4, 4, 5))
        End Get
    End Property

    Public Shared Function Read(r As TdsReader) As TdsType
        Dim id = r.U8()
        Dim f = Array.IndexOf(FixedIds, id)
        If f >= 0 Then Return New TdsType(FixedAs(f), FixedLen(f)) With {.Fixed = True}
        Dim t As New TdsType(id, 0)
        Select Case id
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 : t.Size = r.U8()
            Case &H6A, &H6C : t.Size = r.U8() : t.Prec = r.U8() : t.Scale = r.U8()
            Case &H29, &H2A, &H2B : t.Scale = r.U8()
            Case &H28
            Case &HA5, &HAD : t.Size = r.U16()
            ' A parameter's five collation bytes are skipped, so varchar and text values are
            ' always decoded as code page 1252 (see Decode), whereas the real server uses the
            ' collation that was sent.
            Case &HA7, &HAF, &HE7, &HEF : t.Size = r.U16() : r.Pos += 5
            Case &H22 : t.Size = r.I32()
            Case &H23, &H63 : t.Size = r.I32() : r.Pos += 5
            ' The XML schema names are read and thrown away, and the value is then taken as plain
            ' text with no check against any schema.
            Case &HF1 : If r.U8() = 1 Then r.Text(r.U8()) : r.Text(r.U8()) : r.Text(r.U16())
            Case Else : Throw New NotSupportedException("TDS type 0x" & id.ToString("X2") & " is not supported")
        End Select
        Return t
    End Function

    Public Function ReadValue(r As TdsReader) As Object
        Dim n As Integer
        If Fixed Then
            n = Size
        ElseIf IsPlp Then
            If r.I64() = -1 Then Return DBNull.Value
            Dim ms As New MemoryStream()
            Do
                Dim c = r.I32()
                If c = 0 Then Exit Do
                ms.Write(r.Data, r.Pos, c) : r.Pos += c
            Loop
            Return Decode(ms.ToArray())
        ElseIf Id = &H22 OrElse Id = &H23 OrElse Id = &H63 Then
            n = r.I32()
            If n = -1 Then Return DBNull.Value
        ElseIf IsUShortLen Then
            n = r.U16()
            If n = &HFFFF Then Return DBNull.Value
        Else
            n = r.U8()
            If n = 0 Then Return DBNull.Value
        End If
        Return Decode(r.Bytes(n))
    End Function

    Shared Function LE(b As Byte(), start As Integer, n As Integer) As Long
        Dim v As Long = 0
        For i = start + n - 1 To start Step -1
            v = (v << 8) Or b(i)
        Next
        Return v
    End Function

    Shared Function LEBytes(v As Long, n As Integer) As Byte()
        Return BitConverter.GetBytes(v).Take(n).ToArray()
    End Function

    Function TimeTicks(b As Byte(), start As Integer, n As Integer) As Long
        Return LE(b, start, n) * CLng(10 ^ (7 - Scale))
    End Function

    Function Decode(b As Byte()) As Object
        Select Case Id
            Case &H26
                Select Case b.Length
                    Case 1 : Return b(0)
                    Case 2 : Return BitConverter.ToInt16(b, 0)
                    Case 4 : Return BitConverter.ToInt32(b, 0)
                    Case Else : Return BitConverter.ToInt64(b, 0)
                End Select
            Case &H68 : Return b(0) <> 0
            Case &H6D : Return If(b.Length = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
            Case &H6E : Return If(b.Length = 4, BitConverter.ToInt32(b, 0), (CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000D
            Case &H6F
                If b.Length = 4 Then Return Base1900.AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
                Return Base1900.AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Floor(BitConverter.ToUInt32(b, 4) / 0.3 + 0.5))
            Case &H6A, &H6C
                Dim m(15) As Byte
                Array.Copy(b, 1, m, 0, b.Length - 1)
                ' Only the low 12 bytes of the magnitude are used and the scale is capped at 28,
                ' so values needing more digits than a .NET Decimal holds are cut, while the real
                ' decimal type holds 38 digits.
                Return New Decimal(BitConverter.ToInt32(m, 0), BitConverter.ToInt32(m, 4), BitConverter.ToInt32(m, 8), b(0) = 0, Math.Min(Scale, CByte(28)))
            Case &H28 : Return DateTime.MinValue.AddDays(LE(b, 0, 3))
            Case &H29 : Return New TimeSpan(TimeTicks(b, 0, b.Length))
            Case &H2A : Return DateTime.MinValue.AddDays(LE(b, b.Length - 3, 3)).AddTicks(TimeTicks(b, 0, b.Length - 3))
            Case &H2B
                Dim n = b.Length - 5
                ' The offset is added to the UTC time that was sent and then dropped, so the value
                ' comes back as a plain local DateTime with no offset.
                Return DateTime.MinValue.AddDays(LE(b, n, 3)).AddTicks(TimeTicks(b, 0, n)).AddMinutes(BitConverter.ToInt16(b, n + 3))
            Case &H24 : Return New Guid(b)
            Case &HA7, &HAF, &H23 : Return Cp().GetString(b)
            Case &HA5, &HAD, &H22 : Return b
            Case Else : Return Encoding.Unicode.GetString(b).TrimStart(ChrW(&HFEFF))
        End Select
    End Function

    ''' <summary>The .NET type of this type's values (for SqlParam.DataType).</summary>
    Public ReadOnly Property NetType As Type
        Get
            Select Case Id
                Case &H26 : Return If(Size = 1, GetType(Byte), If(Size = 2, GetType(Short), If(Size = 4, GetType(Integer), GetType(Long))))
                Case &H68 : Return GetType(Boolean)
                Case &H6D : Return GetType(Double)
                Case &H6E, &H6A, &H6C : Return GetType(Decimal)
                Case &H6F, &H28, &H2A, &H2B : Return GetType(DateTime)
                Case &H29 : Return GetType(TimeSpan)
                Case &H24 : Return GetType(Guid)
                Case &HA5, &HAD, &H22 : Return GetType(Byte())
                Case Else : Return GetType(String)
            End Select
        End Get
    End Property

    ''' <summary>The column type for a result column, chosen so that SqlDataAdapter.Fill gives the column's DataType.</summary>
    Public Shared Function ForColumn(c As SqlColumn, rows As List(Of Object()), i As Integer) As TdsType
        Dim vals = rows.Select(Function(r) r(i)).Where(Function(v) v IsNot Nothing AndAlso Not IsDBNull(v))
        Dim t = c.DataType
        If t Is GetType(Integer) Then Return New TdsType(&H26, 4)
        If t Is GetType(Long) Then Return New TdsType(&H26, 8)
        If t Is GetType(Short) Then Return New TdsType(&H26, 2)
        If t Is GetType(Byte) Then Return New TdsType(&H26, 1)
        ' Single columns also go out as 8-byte floats, so the client sees float where the real
        ' server would report real.
        If t Is GetType(Double) OrElse t Is GetType(Single) Then Return New TdsType(&H6D, 8)
        If t Is GetType(Boolean) Then Return New TdsType(&H68, 1)
        ' DateTime columns always go out as 8-byte datetime, rounded to 1/300 second, whatever
        ' type the column was declared with.
        If t Is GetType(DateTime) Then Return New TdsType(&H6F, 8)
        If t Is GetType(Byte()) Then Return New TdsType(&HA5, If(vals.Any(Function(v) CType(v, Byte()).Length > 8000), &HFFFF, 8000))
        If t Is GetType(Decimal) Then
            ' the largest scale of the values, kept within the 28 digits a .NET Decimal holds
            Dim sc = 0, whole = 1
            For Each v In vals
                Dim d = Convert.ToDecimal(v)
                sc = Math.Max(sc, (Decimal.GetBits(d)(3) >> 16) And &HFF)
                whole = Math.Max(whole, Decimal.Truncate(Math.Abs(d)).ToString().Length)
            Next
            Return New TdsType(&H6A, 17, 38, CByte(Math.Max(0, Math.Min(sc, 28 - whole))))
        End If
        Return New TdsType(&HE7, If(vals.Any(Function(v) Convert.ToString(v).Length > 4000), &HFFFF, 8000))
    End Function

    ''' <summary>The type to echo in RETURNVALUE: the parameter's own, with text/ntext/xml/image as (n)varchar(max).</summary>
    Public Function ForOutput() As TdsType
        Select Case Id
            Case &H23, &H63, &HF1 : Return New TdsType(&HE7, &HFFFF)
            Case &H22 : Return New TdsType(&HA5, &HFFFF)
            ' A datetimeoffset output parameter is echoed as datetime2 with its offset lost,
            ' whereas the real server returns the parameter's own type.
            Case &H2B : Return New TdsType(&H2A, 0, 0, Scale)
        End Select
        Return Me
    End Function

    Public Sub WriteTypeInfo(w As BinaryWriter)
        w.Write(Id)
        Select Case Id
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 : w.Write(CByte(Size))
            Case &H6A, &H6C : w.Write(CByte(Size)) : w.Write(Prec) : w.Write(Scale)
            Case &H29, &H2A : w.Write(Scale)
            Case &HA5, &HAD : w.Write(CUShort(Size))
            Case &HA7, &HAF, &HE7, &HEF : w.Write(CUShort(Size)) : w.Write(Collation)
            Case &HF1 : w.Write(CByte(0))
        End Select
    End Sub

    Public Sub WriteValue(w As BinaryWriter, v As Object)
        Dim isNull = v Is Nothing OrElse IsDBNull(v)
        If IsPlp Then
            If isNull Then w.Write(-1L) : Return
            Dim p = Encode(v)
            w.Write(CLng(p.Length))
            If p.Length > 0 Then w.Write(p.Length) : w.Write(p)
            w.Write(0)
        ElseIf IsUShortLen Then
            If isNull Then w.Write(CUShort(&HFFFF)) : Return
            Dim b = Encode(v)
            If b.Length > Size Then ReDim Preserve b(Size - 1)
            w.Write(CUShort(b.Length)) : w.Write(b)
        ElseIf isNull Then
            w.Write(CByte(0))
        Else
            Dim b = Encode(v)
            w.Write(CByte(b.Length)) : w.Write(b)
        End If
    End Sub

    Function Encode(v As Object) As Byte()
        Select Case Id
            Case &H26
                Select Case Size
                    Case 1 : Return New Byte() {Convert.ToByte(v)}
                    Case 2 : Return BitConverter.GetBytes(Convert.ToInt16(v))
                    Case 4 : Return BitConverter.GetBytes(Convert.ToInt32(v))
                    Case Else : Return BitConverter.GetBytes(Convert.ToInt64(v))
                End Select
            Case &H68 : Return New Byte() {If(Convert.ToBoolean(v), CByte(1), CByte(0))}
            Case &H6D : Return If(Size = 4, BitConverter.GetBytes(Convert.ToSingle(v)), BitConverter.GetBytes(Convert.ToDouble(v)))
            Case &H6E
                Dim m = CLng(Decimal.Round(Convert.ToDecimal(v) * 10000D))
                If Size = 4 Then Return BitConverter.GetBytes(CInt(m))
                Return BitConverter.GetBytes(CInt(m >> 32)).Concat(BitConverter.GetBytes(CUInt(m And &HFFFFFFFFL))).ToArray()
            Case &H6F
                Dim d = Convert.ToDateTime(v), days = (d.Date - Base1900).Days
                If Size = 4 Then
                    Dim mins = CInt(Math.Round(d.TimeOfDay.TotalMinutes))
                    If mins = 1440 Then days += 1 : mins = 0
                    Return BitConverter.GetBytes(CUShort(days)).Concat(BitConverter.GetBytes(CUShort(mins))).ToArray()
                End If
                Dim t = CLng(Math.Round(d.TimeOfDay.Ticks * 300.0 / 10000000))
                If t >= 25920000 Then days += 1 : t = 0
                Return BitConverter.GetBytes(days).Concat(BitConverter.GetBytes(CUInt(t))).ToArray()
            Case &H6A, &H6C
                Dim d = Decimal.Round(Convert.ToDecimal(v), Math.Min(CInt(Scale), 28))
                Dim bits = Decimal.GetBits(d), m(12) As Byte
                Buffer.BlockCopy(bits, 0, m, 0, 12)
                Dim u = New BigInteger(m) * BigInteger.Pow(10, Scale - ((bits(3) >> 16) And &HFF))
                Dim ub = u.ToByteArray(), r(Size - 1) As Byte
                r(0) = If(d < 0, CByte(0), CByte(1))
                Array.Copy(ub, 0, r, 1, Math.Min(ub.Length, Size - 1))
                Return r
            Case &H28 : Return LEBytes((Convert.ToDateTime(v).Date - DateTime.MinValue).Days, 3)
            Case &H29 : Return LEBytes(CType(v, TimeSpan).Ticks \ CLng(10 ^ (7 - Scale)), TimeLen)
            Case &H2A
                Dim d = Convert.ToDateTime(v)
                Return LEBytes(d.TimeOfDay.Ticks \ CLng(10 ^ (7 - Scale)), TimeLen).Concat(LEBytes((d.Date - DateTime.MinValue).Days, 3)).ToArray()
            Case &H24 : Return If(TypeOf v Is Guid, CType(v, Guid), New Guid(v.ToString())).ToByteArray()
            Case &HA7, &HAF : Return Cp().GetBytes(Convert.ToString(v))
            Case &HA5, &HAD : Return CType(v, Byte())
            Case Else : Return Encoding.Unicode.GetBytes(Convert.ToString(v))
        End Select
    End Function
End Class
