' Stand-in for the mail server GalviRio sends through (the diagnostics, offline and statistics
' reports, e-mailed receipts, the Options screen's test mail). It accepts SMTP on 127.0.0.1 at
' the port given and stores each message, attachments included, as it came (a raw .eml file) in
' the folder given, with the envelope sender and recipients (Bcc too) as X-Envelope- header lines
' on top. Any AUTH LOGIN or PLAIN login is accepted; there is no STARTTLS, since GalviRio does
' not enable SSL.
' Usage: mono SmtpSink.exe <port> <folder>
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module SmtpSink
    Private Folder As String
    Private Count As Integer = 0
    ' Latin-1 maps each byte to one character and back, so the message is stored byte for byte.
    Private ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    Sub Main(ByVal args() As String)
        If args.Length < 2 Then
            Console.Error.WriteLine("Usage: mono SmtpSink.exe <port> <folder>")
            Environment.Exit(2)
        End If
        Folder = Path.GetFullPath(args(1))
        Directory.CreateDirectory(Folder)
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("SmtpSink listening on 127.0.0.1:" & args(0) & ", mail stored in " & Folder)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(AddressOf Session)
            t.IsBackground = True
            t.Start(client)
        Loop
    End Sub

    Private Sub Session(ByVal state As Object)
        Dim client As TcpClient = CType(state, TcpClient)
        Try
            Using stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Latin1)
                Dim writer As New StreamWriter(stream, Latin1)
                writer.NewLine = vbCrLf
                writer.AutoFlush = True
                Dim from As String = ""
                Dim rcpts As New List(Of String)
                writer.WriteLine("220 127.0.0.1 SmtpSink ready")
                Do
                    Dim line As String = reader.ReadLine()
                    If line Is Nothing Then Exit Do
                    Dim verb As String = line.Split(" "c)(0).ToUpperInvariant()
                    Select Case verb
                        Case "EHLO"
                            writer.WriteLine("250-127.0.0.1 Hello")
                            writer.WriteLine("250 AUTH LOGIN PLAIN")
                        Case "HELO"
                            writer.WriteLine("250 127.0.0.1 Hello")
                        Case "AUTH"
                            Dim parts() As String = line.Split(" "c)
                            Dim mech As String = If(parts.Length > 1, parts(1).ToUpperInvariant(), "")
                            If mech = "LOGIN" Then
                                ' User name (unless given on the AUTH line), then password.
                                If parts.Length < 3 Then
                                    writer.WriteLine("334 VXNlcm5hbWU6")
                                    reader.ReadLine()
                                End If
                                writer.WriteLine("334 UGFzc3dvcmQ6")
                                reader.ReadLine()
                                writer.WriteLine("235 2.7.0 Authentication successful")
                            ElseIf mech = "PLAIN" Then
                                If parts.Length < 3 Then
                                    writer.WriteLine("334 ")
                                    reader.ReadLine()
                                End If
                                writer.WriteLine("235 2.7.0 Authentication successful")
                            Else
                                writer.WriteLine("504 5.5.4 Unrecognized authentication type")
                            End If
                        Case "MAIL"
                            from = Address(line)
                            rcpts.Clear()
                            writer.WriteLine("250 2.1.0 OK")
                        Case "RCPT"
                            rcpts.Add(Address(line))
                            writer.WriteLine("250 2.1.5 OK")
                        Case "DATA"
                            writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                            Dim msg As New StringBuilder()
                            msg.Append("X-Envelope-From: " & from & vbCrLf)
                            msg.Append("X-Envelope-To: " & String.Join(", ", rcpts) & vbCrLf)
                            Do
                                Dim d As String = reader.ReadLine()
                                If d Is Nothing OrElse d = "." Then Exit Do
                                ' Dot-unstuffing: a leading dot was doubled by the sender.
                                If d.StartsWith(".") Then d = d.Substring(1)
                                msg.Append(d & vbCrLf)
                            Loop
                            Dim name As String = Save(msg.ToString())
                            Console.WriteLine("Stored " & name & " from " & from & " to " & String.Join(", ", rcpts))
                            writer.WriteLine("250 2.0.0 OK stored as " & name)
                            rcpts.Clear()
                        Case "RSET"
                            rcpts.Clear()
                            writer.WriteLine("250 2.0.0 OK")
                        Case "NOOP"
                            writer.WriteLine("250 2.0.0 OK")
                        Case "QUIT"
                            writer.WriteLine("221 2.0.0 Bye")
                            Exit Do
                        Case Else
                            writer.WriteLine("502 5.5.2 Command not implemented")
                    End Select
                Loop
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("Session ended: " & ex.Message)
        Finally
            client.Close()
        End Try
    End Sub

    ''' <summary>The address between &lt; and &gt; of a MAIL FROM or RCPT TO line.</summary>
    Private Function Address(ByVal line As String) As String
        Dim a As Integer = line.IndexOf("<"c)
        Dim b As Integer = line.IndexOf(">"c, Math.Max(a, 0))
        If a < 0 OrElse b < 0 Then Return line.Substring(line.IndexOf(":"c) + 1).Trim()
        Return line.Substring(a + 1, b - a - 1)
    End Function

    ''' <summary>Writes the message under a unique name; the .eml appears only when complete.</summary>
    Private Function Save(ByVal message As String) As String
        Dim n As Integer = Interlocked.Increment(Count)
        Dim name As String = DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & n.ToString("0000") & ".eml"
        Dim tmp As String = Path.Combine(Folder, name & ".tmp")
        File.WriteAllBytes(tmp, Latin1.GetBytes(message))
        File.Move(tmp, Path.Combine(Folder, name))
        Return name
    End Function
End Module
