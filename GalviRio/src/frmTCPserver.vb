Public Class frmTCPserver

    Private TCP2 As System.Net.Sockets.TcpListener

    Private tcpListener As System.Net.Sockets.TcpListener

    Private ServerStarted As Boolean = False

    Private rxbuf As New Dictionary(Of String, String)  ' for received data, by connection name
    Private TimeElapsed As Double = 0


    Public Enum Columns
        connection = 0
        status = 1
        received = 2
        sent = 3
    End Enum

    Private Sub TmrStartStop_Tick(sender As Object, e As EventArgs) Handles tmrStartStop.Tick
        If Opt.Options.ServerEnabled Then
            If Not ServerStarted Then
                StartServer()
            End If
        Else
            ' should we stop
            If ServerStarted Then StopServer()
        End If
    End Sub

    Public Sub Start(Optional Show_me As Boolean = False)
        ' shows form
        If Show_me Then
            Me.Show()
        End If
    End Sub

    Private Sub StartServer()
        ' start TCP listening
        Try
            tcpListener = New System.Net.Sockets.TcpListener(System.Net.IPAddress.Any, Opt.Options.ServerPort)
            tcpListener.Start()
            tmrGetNewClients.Enabled = True
            tmrGetDisconnected.Enabled = True
            tmrGetRequests.Enabled = True
            txtLog.AppendText("Waiting for connection..." & vbCrLf)
            ServerStarted = True
        Catch ex As Exception
            txtLog.AppendText("Error starting server." & ex.Message & vbCrLf)
        End Try
    End Sub
    Public Sub StopServer()
        tcpListener.Stop()
        tmrGetNewClients.Enabled = False
        tmrGetDisconnected.Enabled = False
        tmrGetRequests.Enabled = False
        txtLog.AppendText("Server Stopped" & vbCrLf)
        ServerStarted = False
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
    Private Sub GetNewClients_Tick(sender As Object, e As EventArgs) Handles tmrGetNewClients.Tick
        If tcpListener.Pending Then
            ' new client connecting
            Dim newClient As New System.Net.Sockets.TcpClient
            newClient = tcpListener.AcceptTcpClient
            Dim ie As System.Net.IPEndPoint
            ie = newClient.Client.RemoteEndPoint
            txtLog.AppendText("Client Connection Accepted..." & vbCrLf)
            ' The name (address and port) keys the client's buffer and SIP2 requests, as rows move up when others leave.
            Dim lvi As New ListViewItem() With {.Text = "Connection " & ie.Address.ToString(), .Tag = newClient, .Name = ie.ToString()}
            lvi.SubItems.Add("")
            lvi.SubItems.Add("")
            lvi.SubItems.Add("")
            lvi.SubItems.Add("")
            lvConn.Items.Add(lvi)
            rxbuf(lvi.Name) = ""
        End If
    End Sub
    Private Sub GetDisconnected_Tick(sender As Object, e As EventArgs) Handles tmrGetDisconnected.Tick
        ' called reqularly to remove disconnected clients
        ' delete all closed connections
        ' check every tmrGetDisconnected.inverval 
        TimeElapsed += tmrGetDisconnected.Interval / 1000.0
        If TimeElapsed > 300 Then txtLog.Clear() : TimeElapsed = 0
        Dim count As Integer = lvConn.Items.Count
        Dim index As Integer = 0
        If count = 0 Then Exit Sub
        For index = count - 1 To 0 Step -1
            Dim c As System.Net.Sockets.TcpClient = lvConn.Items(index).Tag
            If Not c.Connected Then
                rxbuf.Remove(lvConn.Items(index).Name)
                lvConn.Items(index).Remove()
                Exit For ' do one at a time
            End If
        Next
    End Sub
    Private Sub Responses_Tick(sender As Object, e As EventArgs) Handles tmrGetRequests.Tick
        ' called reqularly to check for any command from clients
        ' also calls function to check if response from FrmNetSIP2 is ready to send
        Try
            ' checking for clients
            Dim count As Integer = lvConn.Items.Count
            Dim index As Integer = 0
            If count = 0 Then Exit Sub
            For index = 0 To count - 1
                ' for each connected client
                Dim c As System.Net.Sockets.TcpClient = lvConn.Items(index).Tag
                If c.Connected Then
                    Dim n As System.Net.Sockets.NetworkStream = c.GetStream
                    If n.DataAvailable Then
                        Dim key As String = lvConn.Items(index).Name
                        ' got some data, read it
                        Dim reply(c.ReceiveBufferSize) As Byte
                        n.Read(reply, 0, c.ReceiveBufferSize)
                        Dim response As String = System.Text.Encoding.ASCII.GetString(reply)
                        response = response.Substring(0, InStr(response, vbNullChar) - 1)
                        rxbuf(key) &= response
                        Dim pos As Integer = InStr(rxbuf(key), vbCr)
                        If pos Then
                            ' have CR now truncate
                            rxbuf(key) = rxbuf(key).Substring(0, pos - 1)
                            ProcessRequest(index, rxbuf(key))
                            txtLog.AppendText("RX:" & rxbuf(key) & vbCrLf)
                            lvConn.Items(index).SubItems(Columns.received).Text = rxbuf(key)
                            rxbuf(key) = ""
                            ' if got a request to close client then delete it then
                            ' exit loop, if we don't then the loop might try to process other
                            ' clients and generate index out of range errors
                            If lvConn.Items(index).SubItems(Columns.status).Text = "R" Then
                                rxbuf.Remove(key)
                                lvConn.Items(index).Remove()
                                Exit For
                            End If
                        End If
                        If Len(rxbuf(key)) > 1000 Then rxbuf(key) = ""
                    End If
                End If
            Next
        Catch ex As Exception
            txtLog.AppendText("Error2:" & ex.Message & vbCrLf)
        End Try

        CheckIfSIP2ResponseReady()
    End Sub
    Public Sub CheckIfSIP2ResponseReady()
        ' checking for SIP2 being ready to send
        Dim count As Integer = lvConn.Items.Count
        Dim index As Integer = 0
        If count = 0 Then Exit Sub
        Dim status As FrmNetSip2.Stati = FrmNetSip2.Stati.Busy
        Dim reply As String = ""
        For index = 0 To count - 1
            If lvConn.Items(index).SubItems(Columns.status).Text = "W" Then
                ' waiting for reply on connection[index] from SIP2, check status
                status = FrmNetSip2.GetReply("R" & lvConn.Items(index).Name, reply)
                Select Case status
                    Case FrmNetSip2.Stati.Okay
                        ' Ready, send to client
                        ReplyToClient(index, reply)
                    Case FrmNetSip2.Stati.Busy
                        '  busy, hopefully will have reply next time
                    Case FrmNetSip2.Stati.Failed
                        ' failed, unable to send message
                        lvConn.Items(index).SubItems(Columns.status).Text = ""
                End Select
            End If
        Next
    End Sub

    Public Sub ProcessRequest(index As Integer, a As String)
        ' deals with message from client, may require reply back to client and/or message to SIP2 device
        Dim reply As String = "Hi there."
        Select Case UCase(a)
            Case "HELLO"
                reply = "Hello to you"
                ReplyToClient(index, reply)
            Case "BYE"
                ' user wants to close connection
                lvConn.Items(index).SubItems(Columns.status).Text = "R"
            Case Else
                ' see if we have message for sip2
                ' message must be > 5 length and start with a command of 2 digits
                If Len(a) > 5 AndAlso InStr("0123456789", a.Substring(0, 1)) > 0 AndAlso
                    InStr("0123456789", a.Substring(1, 1)) > 0 Then
                    ' got something to send
                    Try
                        If InStr(a, "AB99") > 0 Then
                            ' for testing, don't send but send fake response
                            reply = FakeSend(a)
                            ReplyToClient(index, reply)
                        Else
                            ' send to SIP2
                            FrmNetSip2.SIPsend("R" & lvConn.Items(index).Name, a)
                            lvConn.Items(index).SubItems(Columns.status).Text = "W" ' waiting for reply from SIP2
                        End If
                    Catch ex As Exception
                    End Try
                Else
                    ' unrecognised command, hopefully got it wrong and will send reply
                    reply = "Syntax Error."
                    ReplyToClient(index, reply)
                End If
        End Select

    End Sub
    Public Sub ReplyToClient(index As Integer, reply As String)
        ' can be called from within this form or other forms
        ' code is here rather than on form caller to keep it synchronous
        ' otherwise can get collisions with timers from the form
        Try
            lvConn.Items(index).SubItems(Columns.status).Text = ""
            lvConn.Items(index).SubItems(Columns.sent).Text = reply
            If reply <> "" Then
                Dim n As System.Net.Sockets.NetworkStream = CType(lvConn.Items(index).Tag, System.Net.Sockets.TcpClient).GetStream
                Dim sendbytes As [Byte]() = System.Text.Encoding.ASCII.GetBytes(reply & vbCr)
                n.Write(sendbytes, 0, sendbytes.Length)
            End If
        Catch ex As Exception
            txtLog.AppendText("Error3:" & ex.Message & vbCrLf)
        End Try

    End Sub
    Private Sub BtnMsgAll_Click(sender As Object, e As EventArgs) Handles btnMsgAll.Click
        ' Used for test purposes.
        Try
            ' checking for clients
            Dim count As Integer = lvConn.Items.Count
            Dim index As Integer = 0
            If count = 0 Then Exit Sub
            For index = 0 To count - 1
                ' for each connected client
                Dim c As System.Net.Sockets.TcpClient = lvConn.Items(index).Tag
                If c.Connected Then
                    Dim n As System.Net.Sockets.NetworkStream = c.GetStream
                    Dim sendbytes As [Byte]() = System.Text.Encoding.ASCII.GetBytes("Test" & vbCr)
                    Try
                        n.Write(sendbytes, 0, sendbytes.Length)
                    Catch
                    End Try
                End If
            Next
        Catch
        End Try
    End Sub
    Public Sub MsgSuperVisor(msg As String)
        ' send Msg to all clients
        Try
            ' checking for clients
            Dim count As Integer = lvConn.Items.Count
            Dim index As Integer = 0
            If count = 0 Then Exit Sub
            For index = 0 To count - 1
                ' for each connected client
                Dim c As System.Net.Sockets.TcpClient = lvConn.Items(index).Tag
                If c.Connected Then
                    Dim n As System.Net.Sockets.NetworkStream = c.GetStream
                    Dim sendbytes As [Byte]() = System.Text.Encoding.ASCII.GetBytes(msg & vbCr)
                    Try
                        n.Write(sendbytes, 0, sendbytes.Length)
                    Catch
                    End Try
                End If
            Next
        Catch
        End Try
    End Sub
End Class
