' SQL Server stand-in (not the real SQL Server): the start.
'   serve (default)                    listen on 127.0.0.1 at the settings' Port and speak TDS
'   load <database> <file.sql>...      run each file batch by batch (split at GO lines); exit code 1 on any error
'   --settings <path>                  settings file (key=value lines: Port, Postgres); default: sqlserver.settings
'                                      in the current folder or a folder above the executable (the project folder)
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Module Program
    Function Main(args As String()) As Integer
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Dim a = args.ToList()
        Dim settingsFile As String = Nothing
        Dim i = a.IndexOf("--settings")
        If i >= 0 AndAlso i + 1 < a.Count Then settingsFile = a(i + 1) : a.RemoveRange(i, 2)
        If settingsFile Is Nothing Then settingsFile = FindSettings()
        If settingsFile Is Nothing Then Console.Error.WriteLine("sqlserver.settings not found; give --settings <path>") : Return 2
        Dim settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each line In File.ReadAllLines(settingsFile)
            Dim eq = line.IndexOf("="c)
            If eq > 0 AndAlso Not line.TrimStart().StartsWith("#") Then settings(line.Substring(0, eq).Trim()) = line.Substring(eq + 1).Trim()
        Next
        Engine.Configure(settings("Postgres"))
        If a.Count = 0 OrElse a(0) = "serve" Then
            TdsServer.Serve(CInt(settings("Port")))
            Return 0
        End If
        If a(0) = "load" AndAlso a.Count >= 3 Then Return Load(a(1), a.Skip(2))
        Console.Error.WriteLine("usage: SqlServer [serve | load <database> <file.sql>...] [--settings <path>]")
        Return 2
    End Function

    Function FindSettings() As String
        If File.Exists("sqlserver.settings") Then Return Path.GetFullPath("sqlserver.settings")
        Dim d = New DirectoryInfo(AppContext.BaseDirectory)
        While d IsNot Nothing
            Dim f = Path.Combine(d.FullName, "sqlserver.settings")
            If File.Exists(f) Then Return f
            d = d.Parent
        End While
        Return Nothing
    End Function

    Function Load(database As String, files As IEnumerable(Of String)) As Integer
        Dim session = Engine.OpenSession(database), failed = False
        For Each f In files
            Dim text As String
            Try
                Using sr As New StreamReader(f, New UTF8Encoding(False, True), True)
                    text = sr.ReadToEnd()
                End Using
            Catch ex As DecoderFallbackException
                text = File.ReadAllText(f, Encoding.GetEncoding(1252))
            End Try
            Dim lines = Regex.Split(text, "\r?\n"), sb As New StringBuilder(), start = 1
            For n = 0 To lines.Length
                ' A GO line followed by a repeat count does not count as a separator here and
                ' stays inside the batch text, though batch tools commonly accept such a count.
                If n < lines.Length AndAlso Not Regex.IsMatch(lines(n), "^\s*GO\s*$", RegexOptions.IgnoreCase) Then
                    sb.AppendLine(lines(n)) : Continue For
                End If
                If sb.ToString().Trim() <> "" Then
                    Try
                        For Each o In session.ExecuteBatch(sb.ToString())
                            If o.Kind = SqlOutputKind.Message Then Console.WriteLine(o.Message)
                            If o.Kind = SqlOutputKind.Error Then
                                Console.Error.WriteLine($"{f}:{start}: Msg {o.ErrorNumber}, Level {o.Severity}: {o.Message}")
                                failed = True
                            End If
                        Next
                    Catch ex As Exception
                        Console.Error.WriteLine($"{f}:{start}: {ex.Message}")
                        failed = True
                    End Try
                End If
                sb.Clear() : start = n + 2
            Next
        Next
        session.Close()
        Return If(failed, 1, 0)
    End Function
End Module
