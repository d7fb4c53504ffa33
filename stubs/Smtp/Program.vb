' SMTP stand-in (not a mail server): listens on 127.0.0.1 at the settings' Port, takes any login, and
' writes each message it receives, as sent (headers, body, attachments in MIME), to a new .eml file in
' the settings' Folder. It relays nothing and offers no TLS.
'   Smtp [settings file]     default: smtp.settings in the current folder
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Module Program
    Dim Folder As String
    Dim Count As Integer

    Sub Main(args As String())
        Dim settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each line In File.ReadAllLines(If(args.Length > 0, args(0), "smtp.settings"))
            Dim eq = line.IndexOf("="c)
            If eq > 0 AndAlso Not line.StartsWith("#") Then settings(line.Substring(0, eq).Trim()) = line.Substring(eq + 1).Trim()
        Next
        Folder = settings("Folder")
        Directory.CreateDirectory(Folder)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(settings("Port")))
        listener.Start()
        Do
            Dim client = listener.AcceptTcpClient()
            Threading.Tasks.Task.Run(Sub() Serve(client))
        Loop
    End Sub

    Private Sub Serve(client As TcpClient)
        Using s As NetworkStream = client.GetStream()
            Dim r As New StreamReader(s), w As New StreamWriter(s) With {.NewLine = vbCrLf, .AutoFlush = True}
            w.WriteLine("220 127.0.0.1 SMTP stand-in")
            Do
                Dim line = r.ReadLine()
                If line Is Nothing Then Exit Do
                Select Case line.Split(" "c)(0).ToUpperInvariant()
                    Case "EHLO" : w.WriteLine("250-127.0.0.1") : w.WriteLine("250 AUTH LOGIN PLAIN")
                    Case "HELO", "MAIL", "RCPT", "RSET", "NOOP" : w.WriteLine("250 OK")
                    Case "AUTH"
                        ' AUTH LOGIN asks for the user and the password; AUTH PLAIN may carry both.
                        If line.ToUpperInvariant().StartsWith("AUTH LOGIN") Then
                            w.WriteLine("334 VXNlcm5hbWU6") : r.ReadLine()
                            w.WriteLine("334 UGFzc3dvcmQ6") : r.ReadLine()
                        ElseIf line.Split(" "c).Length < 3 Then
                            w.WriteLine("334 ") : r.ReadLine()
                        End If
                        w.WriteLine("235 OK")
                    Case "DATA"
                        w.WriteLine("354 End with <CRLF>.<CRLF>")
                        Dim msg As New Text.StringBuilder
                        Do
                            Dim d = r.ReadLine()
                            If d Is Nothing OrElse d = "." Then Exit Do
                            msg.Append(If(d.StartsWith(".."), d.Substring(1), d)).Append(vbCrLf)
                        Loop
                        Dim n = Threading.Interlocked.Increment(Count)
                        File.WriteAllText(Path.Combine(Folder, Now.ToString("yyyyMMdd_HHmmss") & "_" & n & ".eml"), msg.ToString())
                        w.WriteLine("250 OK")
                    Case "QUIT" : w.WriteLine("221 Bye") : Exit Do
                    Case Else : w.WriteLine("502 Not implemented")
                End Select
            Loop
        End Using
        client.Close()
    End Sub
End Module
