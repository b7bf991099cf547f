' Queues text requests in a fixed ring of list-view rows, sends them one at a time over TCP from a
' timer, and stores each reply back in the row that was sent. Callers enqueue with SIPsend under a
' token, then poll GetStatus or GetReply with that token. All per-request state (token, status
' code as text, sent and received strings) lives in the list-view columns. Connecting runs on a
' background thread that reports through bgerr, which the tick logs. Start must run first to build
' the rows and enable the timer.
Imports System.IO
Imports System.Net.Sockets
Imports System.Threading

Public Class FrmNetSip2

    ''' <summary>
    ''' Both values are overwritten from Opt.Options before each connect attempt, so these defaults
    ''' are not what gets dialled.
    ''' </summary>
    Private ACS_IP As String = "10.3.0.240"
    Private ACS_Port As Integer = 5550

    ''' <summary>
    ''' Replaced on every connect attempt by the background thread.
    ''' </summary>
    Private tcpClient As New TcpClient
    Private networkStream As NetworkStream
    ''' <summary>
    ''' Accumulates reply text across ticks and is cleared just before each write.
    ''' </summary>
    Private rxbuf As String
    Private errorlasttime As Boolean = False

    ''' <summary>
    ''' True from a successful write until a reply or timeout; while set, no queued row is
    ''' dispatched.
    ''' </summary>
    Private SIPwait As Boolean = False
    Private SIPtimedout As Boolean = False
    ''' <summary>
    ''' Milliseconds, grown by the timer interval on each tick while waiting.
    ''' </summary>
    Private SIPtimeElapsed As Double = 0
    Private SIPreplyReady As Boolean
    ''' <summary>
    ''' Row of the request in flight; an incoming reply is written to this row.
    ''' </summary>
    Private SIPindex As Integer = 0
    ''' <summary>
    ''' Number of rows Start creates, which is the ring size.
    ''' </summary>
    Private Const BUFFER_SIZE As Integer = 10
    ''' <summary>
    ''' inptr is the next row SIPsend overwrites; prevptr is the row whose "*" marker is cleared on
    ''' the next call.
    ''' </summary>
    Private inptr As Integer = 0
    Private prevptr As Integer = 0
    Private outptr As Integer = 0
    Private displaycount As Double = 0
    ''' <summary>
    ''' Cycles 0 to 9 as the single digit after AY.
    ''' </summary>
    Private packetno As Integer = 0
    Private SIPinactivity As Double = 20

    ''' <summary>
    ''' Lets only one connect thread run; set on the UI thread and cleared by the worker.
    ''' </summary>
    Private Tryingtoconnect As Boolean = False
    ''' <summary>
    ''' Appended to by the connect thread and logged then cleared by the tick.
    ''' </summary>
    Private bgerr As String = ""

    ''' <summary>
    ''' Stored in the status column as integer text, such as "3", and read back with Val.
    ''' </summary>
    Public Enum Stati
        Okay = 0
        Busy = 1
        Failed = 2
        WaitingToSend = 3
        InvalidToken = 4
    End Enum

    ''' <summary>
    ''' Subitem indexes; index 0 is the item text, used for the "*" marker.
    ''' </summary>
    Public Enum LvCol
        active = 0
        token = 1
        time = 2
        retries = 3
        status = 4
        sent = 5
        received = 6
    End Enum

    Public Enum Eventtypes
        Unknown = 0
        Network = 1
    End Enum

    ''' <summary>
    ''' Returns the status of the first row holding the token, or InvalidToken if none. A Failed row
    ''' has its token cleared, so each failure is reported once and later calls get InvalidToken.
    ''' </summary>
    Public Function GetStatus(ByVal token As String) As Stati
        ' lists the status of a specific token
        Dim Item As Integer
        Dim Status As Stati = Stati.InvalidToken

        For Item = 0 To Me.lvSIP.Items.Count - 1
            If Me.lvSIP.Items(Item).SubItems(LvCol.token).Text = token Then
                Status = Val(Me.lvSIP.Items(Item).SubItems(LvCol.status).Text)
                If Status = Stati.Failed Then
                    Me.lvSIP.Items(Item).SubItems(LvCol.token).Text = ""
                End If
                Exit For
            End If
        Next Item

        Return Status
    End Function

    ''' <summary>
    ''' Same lookup as GetStatus, but buf is filled only on Okay. On Okay or Failed the token is
    ''' released so the result is handed out once; Busy or WaitingToSend leave buf and the row
    ''' untouched for another poll.
    ''' </summary>
    Public Function GetReply(ByVal token As String, ByRef buf As String) As Stati
        ' lists the status of a specific token
        Dim Item As Integer
        Dim Status As Stati = Stati.InvalidToken

        For Item = 0 To Me.lvSIP.Items.Count - 1
            If Me.lvSIP.Items(Item).SubItems(LvCol.token).Text = token Then
                Status = Val(Me.lvSIP.Items(Item).SubItems(LvCol.status).Text)
                If Status = Stati.Okay Then
                    buf = Me.lvSIP.Items(Item).SubItems(LvCol.received).Text
                End If

                If Status = Stati.Failed Or Status = Stati.Okay Then
                    Me.lvSIP.Items(Item).SubItems(LvCol.token).Text = ""
                End If
                Exit For
            End If
        Next Item

        Return Status
    End Function

    ''' <summary>
    ''' Builds BUFFER_SIZE rows of eight cells (item text plus the seven LvCol subitems) filled with
    ''' "-". SIPsend exits while no rows exist, so this must run first.
    ''' </summary>
    Public Sub Start(Optional Show_me As Boolean = False)
        Dim X As Integer
        Dim Item As ListViewItem

        LogLoad()
        If Show_me Then
            Me.Show()
            Me.Location = (New Point(1024, 0))
        End If

        ' The connect runs in the background while the rows are built.
        AttemptConnection()

        For X = 0 To BUFFER_SIZE - 1
            Item = New ListViewItem With {
                .Text = "-"
            }
            Item.SubItems.Add("-")
            Item.SubItems(1).Name = "token"
            Item.SubItems.Add("-")
            Item.SubItems.Add("-")
            Item.SubItems.Add("-")
            Item.SubItems.Add("-")
            Item.SubItems.Add("-")
            Item.SubItems.Add("-")
            Me.lvSIP.Items.Add(Item)
        Next X

        tmrSIP.Enabled = True
    End Sub

    ''' <summary>
    ''' The new address and port are read again by the connect thread, which also closes the old
    ''' client.
    ''' </summary>
    Public Sub Reset()

        LogEvent(Eventtypes.Network, "Disconnecting TCP connection")
        LogEvent(Eventtypes.Network, "Reset")

        ACS_IP = Opt.Options.IPaddress
        ACS_Port = Opt.Options.Port
        AttemptConnection()

    End Sub

    Public Sub LogEvent(ByVal e As Eventtypes, ByVal a As String)
        LogAdd("Event: " & a)
    End Sub

    ''' <summary>
    ''' Overwrites the row at inptr whatever its state, so with 10 rows the 11th call reuses the
    ''' first row. Example: inptr 9 is written, prevptr becomes 9 and inptr wraps to 0.
    ''' </summary>
    Public Sub SIPsend(ByVal token As String, ByVal SIPcmd As String)
        ' sends a request to the yudoo with an attached tag
        ' the tag will be returned together with the yudoo response
        ' so that the calling routine can identify which request is linked to a given response

        ' note - this procedure will force-feed a new item into the circular buffer

        displaycount += 1

        lblCount.Text = displaycount

        If Me.lvSIP.Items.Count <= 0 Then Exit Sub

        ' clear the last pointer
        Me.lvSIP.Items(prevptr).Text = ""

        ' new pointer
        Me.lvSIP.Items(inptr).Text = "*"
        Me.lvSIP.Items(inptr).SubItems(LvCol.sent).Text = SIPcmd
        Me.lvSIP.Items(inptr).SubItems(LvCol.received).Text = ""

        ' The token for availability
        Me.lvSIP.Items(inptr).SubItems(LvCol.token).Text = token
        Me.lvSIP.Items(inptr).SubItems(LvCol.status).Text = Stati.WaitingToSend

        prevptr = inptr
        inptr += 1
        If inptr >= Me.lvSIP.Items.Count Then inptr = 0

    End Sub

    ''' <summary>
    ''' Frames and writes one request; on success it sets the wait state that the tick uses for
    ''' reply and timeout handling.
    ''' </summary>
    Private Sub SIPsendNow(a As String)
        SIPinactivity = 0
        SIPtimeElapsed = 0

        frmDatabase.Request = a

        ' fake yudoo network, for testing
        If (Fake <> "") And ((Opt.Options.ILS = Opt.Options.ILStypes.None) Or Opt.Barcode.DemoItems) Then
            sip.RespAnalyze(FakeSend(a), False)
            Fake = ""
            SIPreplyReady = True
            Exit Sub
        End If

        ' Send the actual SIP request
        If tcpClient.Connected = False Then
            AttemptConnection()         ' Try one more time to connect, maybe we've come online?
            If tcpClient.Connected = False Then
                txtLog.AppendText("Network Connection Failed" & vbCrLf)
                SIPtimedout = True
                SetAnyWaitingToTimeOut()
                Exit Sub
            End If
        End If

        ' This bit of code adds the trailing AY, checksum, carriage return
        Dim myPacketNumber As String = Format(packetno, "0")
        packetno += 1
        If packetno > 9 Then packetno = 0
        ' For Master.Libraries.Dalverex only the carriage return is appended.
        If Master.Library <> Master.Libraries.Dalverex Then
            a = a & "AY" & myPacketNumber & "AZ"
            ' The checksum covers everything up to and including "AZ".
            a = a & Checksum(a)
        End If
        a = a & vbCr

        Try
            ' If the stream cannot both read and write, Busy rows fail without a reconnect; an
            ' exception during the write also calls Reset.
            If networkStream.CanWrite And networkStream.CanRead Then
                txtLog.AppendText("TX:" & a & vbCrLf)

                rxbuf = ""
                ' When not full screen and simulating offline, nothing is written but the wait
                ' state is still set, so the request times out.
                If (modGlobals.FlagFullScreen Or chkSimulateOffline.Checked = False) Then
                    Dim BYTES() As Byte = System.Text.Encoding.ASCII.GetBytes(a)
                    networkStream.Write(BYTES, 0, BYTES.Length)
                End If
                SIPwait = True
                SIPtimedout = False
                SIPreplyReady = False
                SIPtimeElapsed = 0
            Else
                LogEvent(Eventtypes.Network, "Network I/O Error 86")
                SIPtimedout = True
                SetAnyWaitingToTimeOut()
                If networkStream.CanRead = True Then
                    If networkStream.CanWrite = True Then
                    Else
                    End If
                End If
            End If
        Catch ex As Exception
            LogEvent(Eventtypes.Network, "Network I/O Error")
            SetAnyWaitingToTimeOut()
            SIPtimedout = True
            Reset()
        End Try

    End Sub

    ''' <summary>
    ''' Sums the character codes, keeps the low 16 bits, negates, and returns the last four hex
    ''' digits of the 32-bit result. Example: "A" sums to 65, -65 is FFFFFFBF, giving "FFBF".
    ''' </summary>
    Public Function Checksum(msg As String) As String
        Dim sum As Integer
        sum = 0
        For X = 1 To Len(msg)
            sum = sum + Asc(Mid(msg, X, 1))
        Next
        sum = -(sum And 65535)
        Checksum = Hex(sum)
        Checksum = Checksum.Substring(Checksum.Length - 4)

    End Function

    Dim tickCount As Double

    ''' <summary>
    ''' Each tick logs background messages, dispatches at most one waiting row if idle, reads
    ''' available data, then applies the timeout.
    ''' </summary>
    Private Sub TmrSIP_Tick(sender As System.Object, e As System.EventArgs) Handles tmrSIP.Tick

        If bgerr <> "" Then
            LogEvent(Eventtypes.Network, bgerr)
            bgerr = ""
        End If

        Dim index As Integer

        ' Do not send anything if still waiting for a token
        If SIPwait = False Then
            ' search mode - find the first waiting message and send it
            For index = 0 To Me.lvSIP.Items.Count - 1
                ' The scan starts at row 0, so after the ring wraps a newer request in a low row
                ' is sent before older ones in higher rows.
                If CInt(Val(Me.lvSIP.Items(index).SubItems(LvCol.status).Text)) = Stati.WaitingToSend Then
                    ' send the request
                    Dim SIPreq As String = Me.lvSIP.Items(index).SubItems(LvCol.sent).Text
                    SIPindex = index
                    Me.lvSIP.Items(index).SubItems(LvCol.status).Text = Stati.Busy
                    SIPsendNow(SIPreq)
                    Exit For
                End If
            Next
        End If

        tickCount += 1
        lblTimer.Text = tickCount

        Try
            If tcpClient.Connected AndAlso networkStream.DataAvailable() Then
                ' Look for Reply
                If (modGlobals.FlagFullScreen Or chkSimulateOffline.Checked = False) Then
                    ' The array has ReceiveBufferSize+1 zeroed bytes and the read takes at most
                    ' ReceiveBufferSize, so a zero byte always remains for InStr. Example: 5 bytes
                    ' read gives a zero at position 6 and keeps 5 characters.
                    Dim DataIn() As Byte = New [Byte](tcpClient.ReceiveBufferSize) {}
                    networkStream.Read(DataIn, 0, tcpClient.ReceiveBufferSize())
                    Dim a = System.Text.Encoding.ASCII.GetString(DataIn)
                    a = a.Substring(0, InStr(a, Chr(0)) - 1)
                    rxbuf &= a
                    lblRxBuf.Text = rxbuf

                    ' A reply is complete on any CR, on "|AY", or on text starting "94" longer
                    ' than 8 characters.
                    Dim RxReply As Boolean = False
                    If rxbuf.Substring(rxbuf.Length - 1, 1) = vbCr Then RxReply = True
                    If rxbuf.Contains(vbCr) Then RxReply = True
                    If rxbuf.Contains("|AY") Then RxReply = True
                    If rxbuf.StartsWith("94") And rxbuf.Length > 8 Then RxReply = True
                    If RxReply Then
                        LogAdd("RX:" & rxbuf)

                        ' Update the status in the display linked to the incoming reply
                        Me.lvSIP.Items(SIPindex).SubItems(LvCol.status).Text = Stati.Okay
                        Me.lvSIP.Items(SIPindex).SubItems(LvCol.received).Text = rxbuf
                        ' This also sets Offline to True, so the line that clears Offline must
                        ' come after it.
                        SetAnyWaitingToTimeOut()
                        SIPwait = False
                        SIPreplyReady = True
                        FrmOffline.Offline = False

                    End If
                End If
            End If
        Catch
        End Try

        ' Generate Timeouts if no reply
        If SIPwait = True And SIPreplyReady = False Then
            SIPtimeElapsed += tmrSIP.Interval
            If (SIPtimeElapsed / 1000) > CDbl(Opt.Options.SIPTimeOut + 1) Then
                SIPtimedout = True
                SetAnyWaitingToTimeOut()
                SIPwait = False
                LogEvent(Eventtypes.Network, "RX: <TIMEOUT 172>")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each of up to five passes drops one leading line while the text exceeds 10000 characters, so
    ''' long lines can leave it over the limit; errors are ignored.
    ''' </summary>
    Public Sub LogAdd(ByVal a As String)
        txtLog.AppendText(a & vbCrLf)

        ' truncate the log if it gets too long
        On Error Resume Next
        For i = 1 To 5      ' Up to 5 block deletes
            If txtLog.TextLength > 10000 Then
                txtLog.Text = txtLog.Text.Substring(txtLog.Text.IndexOf(vbCrLf) + 2)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Overwrites TempLog.txt in DataFolder with the log and a timestamp; Start reads it back
    ''' through LogLoad.
    ''' </summary>
    Public Sub LogSave()

        Dim FILE_NAME As String = Path.Combine(DataFolder, "TempLog.txt")

        Using fs As FileStream = New FileStream(FILE_NAME, FileMode.Create, FileAccess.Write)
            Using sw As StreamWriter = New StreamWriter(fs)
                sw.Write(txtLog.Text)
                sw.Write("Date/Time: " & Date.Now.ToString & vbCrLf)
                sw.Close()
            End Using
            fs.Close()
        End Using

    End Sub

    Public Sub LogLoad()

        Dim FILE_NAME As String = Path.Combine(DataFolder, "TempLog.txt")
        If File.Exists(FILE_NAME) Then
            ' Create an instance of StreamReader to read from a file.
            Dim sr As StreamReader = New StreamReader(FILE_NAME)
            LogAdd("Loading: " & Date.Now.ToString)
            txtLog.AppendText(sr.ReadToEnd.ToString)

            sr.Close()
        End If

    End Sub

    ''' <summary>
    ''' Sets Offline to True whether or not any row was Busy.
    ''' </summary>
    Public Sub SetAnyWaitingToTimeOut()
        ' if a request is in progress, change the status to timeout
        For Item = 0 To Me.lvSIP.Items.Count - 1
            If (CInt(Val(Me.lvSIP.Items(Item).SubItems(LvCol.status).Text)) = Stati.Busy) Then
                Me.lvSIP.Items(Item).SubItems(LvCol.status).Text = Stati.Failed
            End If
        Next Item

        FrmOffline.Offline = True
    End Sub
    Public Sub New()

        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Only user closes are cancelled; other close reasons proceed.
    ''' </summary>
    Private Sub FrmNetSip2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Never close this form
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Hide()
            e.Cancel = True
        End If
    End Sub

    Private Sub FrmNetSip2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub FrmNet_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If FlagFullScreen Then Me.Hide()
    End Sub

    ''' <summary>
    ''' Logs each character as two hex digits followed by a space, so "A" and CR give "41 0D ".
    ''' </summary>
    Public Sub HEXdisplay(ByVal a As String)
        Dim ch As String
        Dim X As Integer
        Dim m As Integer
        Dim retval As String

        retval = ""

        If a <> "" Then
            For X = 1 To Len(a)
                ch = Mid(a, X, 1)
                m = Asc(ch)
                ch = "00" & Hex(m)
                ch = ch.Substring(Len(ch) - 2)
                retval = retval & ch & " "
            Next X

            LogAdd(retval)
        End If
    End Sub

    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        txtLog.Clear()
    End Sub

    Private Sub BtnEmulator_Click(sender As Object, e As EventArgs) Handles btnEmulator.Click
        frmEmulator.Show()
    End Sub

    ''' <summary>
    ''' Queues a fixed request under token "L"; SIPsendNow still appends its own sequence and
    ''' checksum unless the library is Dalverex.
    ''' </summary>
    Private Sub BtnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click
        Dim a = "6300120071217    111327          AOPELNONIA|AAIDRECALL|AD1111|AY0AZF0A2"
        SIPsend("L", a)
    End Sub

    Public Sub AttemptConnection()
        ' attempts to reconnect to Horizon, redirected in to a background thread
        If Tryingtoconnect = False Then
            Tryingtoconnect = True
            LogEvent(Eventtypes.Network, "Trying to Reconnect")
            ' Pending window messages are processed before the thread starts.
            Application.DoEvents()
            Dim t1 As New Thread(AddressOf AttemptConnection_Part2)
            ' Tryingtoconnect is cleared by the background thread when its attempt ends. The
            ' connect finishes later, and Connected read straight after this
            ' call may still be False.
            t1.Start()
        End If
    End Sub

    ''' <summary>
    ''' The new client is assigned before the old one is closed. Connect blocks only this thread.
    ''' </summary>
    Private Sub AttemptConnection_Part2()
        ' initial connection to Horizon
        Try
            Dim oldClient As TcpClient = tcpClient
            tcpClient = New TcpClient
            If oldClient IsNot Nothing Then oldClient.Close()
            ACS_IP = Opt.Options.IPaddress
            ACS_Port = Opt.Options.Port
            tcpClient.Connect(ACS_IP, ACS_Port)
            networkStream = tcpClient.GetStream
            bgerr &= "Connected Okay" & vbCrLf
        Catch ez As Exception
            bgerr &= "Reconnect Error 1" & vbCrLf
        End Try
        ' Runs even after success; if Connect failed, GetStream throws and networkStream keeps its
        ' previous value.
        Try
            networkStream = tcpClient.GetStream
        Catch ez As Exception
            bgerr &= "Reconnect Error 2" & vbCrLf
        End Try
        Tryingtoconnect = False
    End Sub

End Class
