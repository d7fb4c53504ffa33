' SQL Server stand-in (not the real SQL Server): T-SQL tokens, SQL types and value conversion.
Imports System.Globalization
Imports System.Text
Imports NpgsqlTypes

Public Enum TK
    Word
    QIdent
    Str
    Num
    Var
    Op
    EOF
End Enum

Public Class Tok
    Public K As TK
    Public T As String      ' text (Str: the value; QIdent: the name inside the quotes)
    Public L As String      ' lower-case text
    Public Pos As Integer
    Public Line As Integer
    Public Function W(word As String) As Boolean
        Return K = TK.Word AndAlso L = word
    End Function
    Public Function O(op As String) As Boolean
        Return K = TK.Op AndAlso T = op
    End Function
    Public Overrides Function ToString() As String
        Return T
    End Function
End Class

Public Class TSqlError
    Inherits Exception
    Public Number As Integer, Severity As Byte = 16, State As Byte = 1, Abort As Boolean
    Public Sub New(number As Integer, message As String, Optional abort As Boolean = False)
        MyBase.New(message)
        Me.Number = number : Me.Abort = abort
    End Sub
End Class

Public Module Lexer
    Public Function Lex(src As String) As List(Of Tok)
        Dim r As New List(Of Tok), i = 0, n = src.Length, line = 1
        While i < n
            Dim c = src(i)
            If c = vbLf Then line += 1
            If Char.IsWhiteSpace(c) Then i += 1 : Continue While
            If c = "-"c AndAlso i + 1 < n AndAlso src(i + 1) = "-"c Then
                While i < n AndAlso src(i) <> vbLf : i += 1 : End While
                Continue While
            End If
            If c = "/"c AndAlso i + 1 < n AndAlso src(i + 1) = "*"c Then
                Dim depth = 0
                Do
                    If i + 1 < n AndAlso src(i) = "/"c AndAlso src(i + 1) = "*"c Then depth += 1 : i += 2 : Continue Do
                    If i + 1 < n AndAlso src(i) = "*"c AndAlso src(i + 1) = "/"c Then depth -= 1 : i += 2 : If depth = 0 Then Exit Do Else Continue Do
                    If i >= n Then Exit Do
                    If src(i) = vbLf Then line += 1
                    i += 1
                Loop
                Continue While
            End If
            Dim t As New Tok With {.Pos = i, .Line = line}
            If c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso src(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                Dim sb As New StringBuilder
                i += 1
                While i < n
                    If src(i) = "'"c Then
                        If i + 1 < n AndAlso src(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                        Exit While
                    End If
                    If src(i) = vbLf Then line += 1
                    sb.Append(src(i)) : i += 1
                End While
                i += 1
                t.K = TK.Str : t.T = sb.ToString()
            ElseIf c = "["c OrElse c = """"c Then
                Dim close = If(c = "["c, "]"c, """"c), sb As New StringBuilder
                i += 1
                While i < n
                    If src(i) = close Then
                        If i + 1 < n AndAlso src(i + 1) = close Then sb.Append(close) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(src(i)) : i += 1
                End While
                i += 1
                t.K = TK.QIdent : t.T = sb.ToString()
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(src(i + 1))) Then
                Dim s = i
                If c = "0"c AndAlso i + 1 < n AndAlso (src(i + 1) = "x"c OrElse src(i + 1) = "X"c) Then
                    i += 2
                    While i < n AndAlso Uri.IsHexDigit(src(i)) : i += 1 : End While
                Else
                    While i < n AndAlso (Char.IsDigit(src(i)) OrElse src(i) = "."c) : i += 1 : End While
                    If i < n AndAlso (src(i) = "e"c OrElse src(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(src(i + 1)) OrElse src(i + 1) = "-"c OrElse src(i + 1) = "+"c) Then
                        i += 2
                        While i < n AndAlso Char.IsDigit(src(i)) : i += 1 : End While
                    End If
                End If
                t.K = TK.Num : t.T = src.Substring(s, i - s)
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "@"c Then
                Dim s = i
                i += 1
                While i < n AndAlso (Char.IsLetterOrDigit(src(i)) OrElse "_#@$".IndexOf(src(i)) >= 0) : i += 1 : End While
                t.T = src.Substring(s, i - s)
                t.K = If(c = "@"c, TK.Var, TK.Word)
            Else
                Dim two = If(i + 1 < n, src.Substring(i, 2), "")
                If {"<>", "!=", ">=", "<=", "!<", "!>", "+=", "-=", "*=", "/=", "%=", "&=", "|=", "^=", "::"}.Contains(two) Then
                    t.T = two : i += 2
                Else
                    t.T = c : i += 1
                End If
                t.K = TK.Op
            End If
            t.L = t.T.ToLowerInvariant()
            r.Add(t)
        End While
        r.Add(New Tok With {.K = TK.EOF, .T = "", .L = "", .Pos = n, .Line = line})
        Return r
    End Function
End Module

Public Enum TC
    Str
    I4
    I2
    I1
    I8
    F8
    Dec
    Bit
    DT
    [Date]
    Time
    Bin
    Guid
    Table
    Cursor
End Enum

''' <summary>A T-SQL data type, with its PostgreSQL and .NET counterparts.</summary>
Public Class SqlType
    Public Name As String, C As TC, Len As Integer = -1, Prec As Integer = 18, Scale As Integer = 0

    Public Shared Function Parse(name As String, Optional args As List(Of String) = Nothing) As SqlType
        Dim t As New SqlType With {.Name = name.ToLowerInvariant()}
        Dim a0 = If(args IsNot Nothing AndAlso args.Count > 0, args(0), Nothing)
        Select Case t.Name
            Case "varchar", "nvarchar", "char", "nchar", "character", "text", "ntext", "sysname", "xml", "sql_variant"
                t.C = TC.Str
                ' A string type with no length has no limit here, where SQL Server gives it length
                ' 1 in a declaration and 30 in CAST; char and nchar are not padded to their
                ' length.
                If a0 IsNot Nothing AndAlso a0.ToLowerInvariant() <> "max" Then t.Len = CInt(a0)
            Case "int", "integer" : t.C = TC.I4
            Case "smallint" : t.C = TC.I2
            Case "tinyint" : t.C = TC.I1
            Case "bigint" : t.C = TC.I8
            ' real is widened to double precision here; in SQL Server it is a four-byte float.
            Case "float", "real", "double" : t.C = TC.F8
            Case "decimal", "numeric", "dec"
                t.C = TC.Dec
                If a0 IsNot Nothing Then t.Prec = CInt(a0)
                If args IsNot Nothing AndAlso args.Count > 1 Then t.Scale = CInt(args(1))
            Case "money" : t.C = TC.Dec : t.Prec = 19 : t.Scale = 4
            Case "smallmoney" : t.C = TC.Dec : t.Prec = 10 : t.Scale = 4
            Case "bit" : t.C = TC.Bit
            ' All four share one timestamp type, so smalldatetime's rounding to the minute and the
            ' offset of datetimeoffset are not kept.
            Case "datetime", "smalldatetime", "datetime2", "datetimeoffset" : t.C = TC.DT
            Case "date" : t.C = TC.Date
            Case "time" : t.C = TC.Time
            Case "image", "varbinary", "binary", "timestamp", "rowversion" : t.C = TC.Bin
            Case "uniqueidentifier" : t.C = TC.Guid
            Case "table" : t.C = TC.Table
            Case "cursor" : t.C = TC.Cursor
            Case Else : Throw New TSqlError(2715, $"Column, parameter, or variable: Cannot find data type {name}.", True)
        End Select
        Return t
    End Function

    Public ReadOnly Property IsString As Boolean
        Get
            Return C = TC.Str
        End Get
    End Property

    Public Function PgName() As String
        Select Case C
            Case TC.Str : Return "citext"
            Case TC.I4 : Return "int4"
            Case TC.I2 : Return "int2"
            Case TC.I1 : Return "ttinyint"
            Case TC.I8 : Return "int8"
            Case TC.F8 : Return "float8"
            Case TC.Dec : Return $"numeric({Prec},{Scale})"
            Case TC.Bit : Return "tbit"
            Case TC.DT : Return "timestamp"
            Case TC.Date : Return "date"
            Case TC.Time : Return "time"
            Case TC.Bin : Return "bytea"
            Case TC.Guid : Return "uuid"
        End Select
        Return "citext"
    End Function

    Public Function Npg() As NpgsqlDbType
        Select Case C
            Case TC.Str : Return NpgsqlDbType.Citext
            Case TC.I4 : Return NpgsqlDbType.Integer
            Case TC.I2, TC.I1, TC.Bit : Return NpgsqlDbType.Smallint
            Case TC.I8 : Return NpgsqlDbType.Bigint
            Case TC.F8 : Return NpgsqlDbType.Double
            Case TC.Dec : Return NpgsqlDbType.Numeric
            Case TC.DT : Return NpgsqlDbType.Timestamp
            Case TC.Date : Return NpgsqlDbType.Date
            Case TC.Time : Return NpgsqlDbType.Time
            Case TC.Bin : Return NpgsqlDbType.Bytea
            Case TC.Guid : Return NpgsqlDbType.Uuid
        End Select
        Return NpgsqlDbType.Citext
    End Function

    Public Function NetType() As Type
        Select Case C
            Case TC.Str : Return GetType(String)
            Case TC.I4 : Return GetType(Integer)
            Case TC.I2 : Return GetType(Short)
            Case TC.I1 : Return GetType(Byte)
            Case TC.I8 : Return GetType(Long)
            Case TC.F8 : Return GetType(Double)
            Case TC.Dec : Return GetType(Decimal)
            Case TC.Bit : Return GetType(Boolean)
            Case TC.DT, TC.Date : Return GetType(DateTime)
            Case TC.Time : Return GetType(TimeSpan)
            Case TC.Bin : Return GetType(Byte())
            Case TC.Guid : Return GetType(Guid)
        End Select
        Return GetType(String)
    End Function

    ''' <summary>Converts a .NET value to this type the way T-SQL converts on assignment. Nothing/DBNull give Nothing.</summary>
    Public Function Conv(v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
        Dim inv = CultureInfo.InvariantCulture
        Try
            If TypeOf v Is String AndAlso C <> TC.Str Then
                Dim s = DirectCast(v, String).Trim()
                Select Case C
                    Case TC.I4, TC.I2, TC.I1, TC.I8, TC.F8, TC.Bit
                        ' Strings such as '1.0' or '1e3' convert to int here through Double.Parse;
                        ' SQL Server refuses both.
                        If s = "" Then v = 0 Else If C = TC.Bit AndAlso (s.ToLower() = "true" OrElse s.ToLower() = "false") Then v = If(s.ToLower() = "true", 1, 0) Else v = Double.Parse(s, NumberStyles.Float, inv)
                        If C <> TC.F8 AndAlso C <> TC.Bit AndAlso CDbl(v) <> Math.Truncate(CDbl(v)) Then Throw New FormatException()
                    Case TC.Dec : v = Decimal.Parse(s, NumberStyles.Float, inv)
                    Case TC.DT, TC.Date
                        If s = "" Then Return New DateTime(1900, 1, 1)
                        Dim d As DateTime
                        ' '01/02/2024' is read day first here, while SQL Server follows the
                        ' session's DATEFORMAT, month first under us_english.
                        If Not DateTime.TryParseExact(s, {"yyyyMMdd", "yyyy-MM-dd", "yyyy/MM/dd", "dd/MM/yyyy"}, inv, DateTimeStyles.None, d) Then
                            d = DateTimeOffset.Parse(s, inv, DateTimeStyles.AssumeLocal).DateTime
                        End If
                        v = d
                    Case TC.Guid : Return Guid.Parse(s)
                    Case TC.Time : Return TimeSpan.Parse(s, inv)
                    ' The bytes are Latin-1 whatever the literal; SQL Server gives the two-byte
                    ' UTF-16 form for an nvarchar value.
                    Case TC.Bin : Return Encoding.Latin1.GetBytes(DirectCast(v, String))
                End Select
            End If
            If TypeOf v Is DateTime AndAlso C <> TC.DT AndAlso C <> TC.Date AndAlso C <> TC.Str Then v = (DirectCast(v, DateTime) - New DateTime(1900, 1, 1)).TotalDays
            If TypeOf v Is Boolean AndAlso C <> TC.Str AndAlso C <> TC.Bit Then v = If(CBool(v), 1, 0)
            Select Case C
                Case TC.Str
                    Dim s As String
                    If TypeOf v Is DateTime Then
                        Dim d = DirectCast(v, DateTime)
                        s = d.ToString("MMM", inv) & " " & d.Day.ToString().PadLeft(2) & " " & d.Year & " " & d.ToString("h:mmtt", inv).PadLeft(7)
                    ElseIf TypeOf v Is Boolean Then
                        s = If(CBool(v), "1", "0")
                    ElseIf TypeOf v Is Byte() Then
                        s = Encoding.Latin1.GetString(DirectCast(v, Byte()))
                    Else
                        s = Convert.ToString(v, inv)
                    End If
                    If Len > 0 AndAlso s.Length > Len Then s = s.Substring(0, Len)
                    Return s
                ' A value out of range fails here as error 245; SQL Server raises arithmetic
                ' overflow error 8115.
                Case TC.I4 : Return CInt(Math.Truncate(Convert.ToDecimal(v, inv)))
                Case TC.I2 : Return CShort(Math.Truncate(Convert.ToDecimal(v, inv)))
                Case TC.I1 : Return CByte(Math.Truncate(Convert.ToDecimal(v, inv)))
                Case TC.I8 : Return CLng(Math.Truncate(Convert.ToDecimal(v, inv)))
                Case TC.F8 : Return Convert.ToDouble(v, inv)
                ' Only the scale is applied; a value with more digits than Prec is kept, where SQL
                ' Server raises error 8115.
                Case TC.Dec : Return Math.Round(Convert.ToDecimal(v, inv), Math.Min(Scale, 28), MidpointRounding.AwayFromZero)
                Case TC.Bit : Return Convert.ToDouble(v, inv) <> 0
                Case TC.DT, TC.Date
                    If TypeOf v Is DateTime Then Return If(C = TC.Date, DirectCast(v, DateTime).Date, v)
                    Return New DateTime(1900, 1, 1).AddDays(Convert.ToDouble(v, inv))
                Case Else : Return v
            End Select
        Catch ex As TSqlError
            Throw
        Catch ex As Exception
            ' Every failure gets number 245; SQL Server uses other numbers for some types, such as
            ' 241 for a string that is no valid date.
            Throw New TSqlError(245, $"Conversion failed when converting the value '{Convert.ToString(v, inv)}' to data type {Name}.", True)
        End Try
    End Function

    ''' <summary>The value as a parameter for PostgreSQL (bit and tinyint travel as smallint).</summary>
    Public Function PgValue(v As Object) As Object
        If v Is Nothing Then Return DBNull.Value
        If C = TC.Bit Then Return CShort(If(CBool(v), 1, 0))
        If C = TC.I1 Then Return CShort(v)
        If TypeOf v Is DateTime Then Return DateTime.SpecifyKind(DirectCast(v, DateTime), DateTimeKind.Unspecified)
        Return v
    End Function
End Class
