' Drives a serial coin-acceptor unit from WinForms timers and gives the rest of the program its
' deposited balance, debits and refunds. tmrMain steps a state machine held in MyState: it finds
' and opens a port, then loops through a status request, an optional host-enable command and a
' balance request. Debit and refund commands are cut into that loop when Debit, GiveRefund or the
' eject bit set their flags. Each send clears Rxlen and ResponseReady; tmrCommListen then fills
' Rxbuf and raises ResponseReady once a whole packet with a good checksum is in, which the waiting
' states poll. Init must run first to set the port and start the timers.
Imports System.IO.Ports

Public Class frmCoinACS

    ''' <summary>
    ''' Set True only after a status reply is parsed; cleared when the port list is rebuilt or when
    ''' a port runs out of candidates.
    ''' </summary>
    Public Online As Boolean = False
    'who uses raw amount deposited?

    Public _AmountDepositedRaw As Decimal = 0

    ''' <summary>
    ''' Must be called before anything else: it sets 9600 baud, 8 data bits, no parity and one stop
    ''' bit, and starts both the state-machine timer and the receive timer. The port name is chosen
    ''' later by the state machine.
    ''' </summary>
    Public Sub Init()
        If FlagDebugMode Then
            Me.Show()
            Me.Location = New Point(1024, 500)
        End If
        tmrMain.Enabled = True
        Ser1.BaudRate = 9600
        Ser1.DataBits = 8
        Ser1.Parity = Parity.None
        Ser1.StopBits = StopBits.One
        tmrCommListen.Enabled = True
    End Sub

    ''' <summary>
    ''' Reads as zero while _WaitForDebit counts down after a debit or refund, so callers cannot
    ''' spend money that was just taken or returned.
    ''' </summary>
    Public Property AmountDepositedStable() As Decimal
        Get
            If (_WaitForDebit > 0) Then
                Return 0
            End If
            Return _AmountDepositedStable
        End Get
        Set(ByVal value As Decimal)
            _AmountDepositedStable = value
        End Set
    End Property
    ''' <summary>
    ''' Only set when two balance replies in a row match, so a reading still changing mid-deposit is
    ''' not reported.
    ''' </summary>
    Public _AmountDepositedStable As Decimal = 0

    ''' <summary>
    ''' Same masking as the stable amount: zero while _WaitForDebit is above zero. The balance state
    ''' compares against this getter, so while masked it compares against zero.
    ''' </summary>
    Public Property AmountDepositedRaw() As Decimal
        Get
            If (_WaitForDebit > 0) Then
                Return 0
            End If
            Return _AmountDepositedRaw
        End Get
        Set(ByVal value As Decimal)
            _AmountDepositedRaw = value
        End Set
    End Property

    ''' <summary>
    ''' Only queues the refund: the flag is picked up in S04_Restabit, which sends the refund
    ''' packet. Zeroing both amounts and setting _WaitForDebit to 10 hides the balance for the next
    ''' ten balance replies.
    ''' </summary>
    Public Sub GiveRefund()
        _FlagGiveRefund = True
        AmountDepositedRaw = 0.00
        _AmountDepositedStable = 0.00
        _WaitForDebit = 10
    End Sub

    ''' <summary>
    ''' Set by GiveRefund and cleared when S04_Restabit acts on it, or by ClearValues.
    ''' </summary>
    Public _FlagGiveRefund As Boolean = False
    Dim _AmountToDebit As Decimal = 0
    Dim _MediaFeeTotal As Decimal = 0
    Dim _TimeToDebit As Boolean = False
    ''' <summary>
    ''' Number of balance replies still to be masked; 10 is set by Debit and GiveRefund and one is
    ''' taken off per balance reply in S11_WaitingBalance.
    ''' </summary>
    Dim _WaitForDebit As Integer = 0
    Dim _FlagDonation As Boolean = False

    ''' <summary>
    ''' Returns False without queuing anything when an eject-started refund is still inside its
    ''' conflict window; otherwise it always returns True. The debit is only queued here: nearly
    ''' every state checks _TimeToDebit on its next tick and calls DebitRequest, which builds the
    ''' packet from the stored amount. For example, Debit(1.25, 0.10) stores 1.25 and 0.10, and the
    ''' next tick sends a debit of 125 cents.
    ''' </summary>
    Public Function Debit(ByVal amt As Decimal, ByVal MediaFee As Decimal, Optional ByVal Donation As Boolean = False) As Boolean
        Dim Success As Boolean
        Success = True
        If ConflictPrevention_ReturnStarted_DebitDisallowed Then
            Return False
        Else
            ' Setting this flag starts tmrConflictPrevention, so an eject seen before that timer
            ' ticks does not also start a refund.
            ConflictPrevention_DebitStarted_ReturnDisallowed = True
        End If
        If Donation Then
            _FlagDonation = True
        End If
        _MediaFeeTotal = MediaFee
        _AmountToDebit = amt
        _TimeToDebit = True
        'we'll get a response- prevent further deposits to idiotproof
        AmountDepositedRaw = 0.00
        _AmountDepositedStable = 0.00
        ' Masks the balance for the next ten balance replies while the unit applies the debit.
        _WaitForDebit = 10
        Return Success
    End Function

    Dim _ConflictPrevention_DebitStarted_ReturnDisallowed As Boolean = False
    ''' <summary>
    ''' Setting True starts tmrConflictPrevention; setting False leaves the timer alone.
    ''' </summary>
    Private Property ConflictPrevention_DebitStarted_ReturnDisallowed() As Boolean
        Get
            Return _ConflictPrevention_DebitStarted_ReturnDisallowed
        End Get
        Set(ByVal value As Boolean)
            _ConflictPrevention_DebitStarted_ReturnDisallowed = value
            If value = True Then
                tmrConflictPrevention.Enabled = True
            End If
        End Set
    End Property

    Dim _ConflictPrevention_ReturnStarted_DebitDisallowed As Boolean = False
    ''' <summary>
    ''' Set when an eject starts a refund; while True, Debit refuses. Like its partner, setting it
    ''' True starts the shared timer.
    ''' </summary>
    Private Property ConflictPrevention_ReturnStarted_DebitDisallowed() As Boolean
        Get
            Return _ConflictPrevention_ReturnStarted_DebitDisallowed
        End Get
        Set(ByVal value As Boolean)
            _ConflictPrevention_ReturnStarted_DebitDisallowed = value
            If value = True Then
                tmrConflictPrevention.Enabled = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Whichever flag started the timer, its first tick clears both flags and stops the timer. The
    ''' length of the blocking window is therefore one timer interval.
    ''' </summary>
    Private Sub TmrConflictPrevention_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrConflictPrevention.Tick
        ConflictPrevention_DebitStarted_ReturnDisallowed = False
        ConflictPrevention_ReturnStarted_DebitDisallowed = False
        tmrConflictPrevention.Enabled = False
    End Sub

    ''' <summary>
    ''' Acts as a one-shot latch: the getter returns True once and then resets itself, and the
    ''' setter can only raise it, since assigning False is ignored.
    ''' </summary>
    Public Property StatusNewBalUpdateSuccessful() As Boolean
        Get
            If _StatusNewBalUpdateSuccess Then
                _StatusNewBalUpdateSuccess = False
                Return True
            Else
                Return False
            End If

        End Get
        Set(ByVal value As Boolean)
            If (value = True) Then
                _StatusNewBalUpdateSuccess = True
            End If
        End Set
    End Property
    Dim _StatusNewBalUpdateSuccess As Boolean = False
    Dim _StatusEjectPressed As Boolean = False
    ''' <summary>
    ''' Same one-shot latch as above. The status parser writes it and reads it right away in the
    ''' following condition, and that read clears it again.
    ''' </summary>
    Public Property StatusEjectPressed() As Boolean
        Get
            If _StatusEjectPressed Then
                _StatusEjectPressed = False
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If (value = True) Then
                _StatusEjectPressed = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Runs on every tick while coin payment is disabled, so any queued debit, refund or balance is
    ''' dropped rather than acted on once coin payment is turned on again.
    ''' </summary>
    Private Sub ClearValues()
        StatusCashPresent = False
        _AmountDepositedRaw = 0.00
        _AmountDepositedStable = 0.00
        _FlagGiveRefund = False
        _AmountToDebit = 0.00
        _MediaFeeTotal = 0.00
        _TimeToDebit = False
        _WaitForDebit = 0
        _FlagDonation = False
    End Sub

    Private Sub TmrMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMain.Tick
        If Opt.Payment.CoinEnabled = False Then
            ClearValues()
            Return
        End If
        ' A Static local keeps its value between ticks; it stops a tick from running the state
        ' machine while an earlier tick is still inside it.
        Static FlagEntered As Boolean = False
        If FlagEntered = True Then
            Return
        Else
            FlagEntered = True
        End If
        ' A fault inside the switch must not leave the flag set, or every later tick returns at once.
        Try
            Select Case MyState
                '==before online==
                'get ports
                Case MyStates.S01_Initializing
                    ' 500 ms between retries while no port is found; S04_Restabit later lowers
                    ' this to 60 ms.
                    tmrMain.Interval = 500
                    Log("Getting PortNames")
                    PortToCheck = 0
                    If Ser1.IsOpen Then Ser1.Close()
                    Online = False
                    Ports = SerialPort.GetPortNames
                    Log("Ports.length = " & Ports.Length)
                    ' With fewer than two ports, the state stays here and the list is fetched
                    ' again every 500 ms tick.
                    If Ports.Length < 2 Then
                        Online = False
                    Else
                        PortToCheck = 0
                        MyState += 1
                    End If
                    'else go to next state


                Case MyStates.S02_TestingPort
                    If Ser1.IsOpen Then Ser1.Close() 'verify port is closed
                    If PortToCheck >= Ports.Length Then
                        MyState = MyStates.S01_Initializing
                    Else

                        ' COM1 and COM9 are skipped by name. The check looks only at the current
                        ' index and the next one, so COM9 is skipped only when it is at the
                        ' current index or directly after a skipped COM1.
                        If Ports(PortToCheck).ToUpperInvariant = "COM1" Then PortToCheck += 1
                        If PortToCheck < Ports.Length AndAlso Ports(PortToCheck).ToUpperInvariant = "COM9" Then PortToCheck += 1
                        If PortToCheck >= Ports.Length Then
                            MyState = MyStates.S01_Initializing
                            Online = False
                        Else
                            MyState += 1
                        End If
                    End If


                    '==open the port==
                Case MyStates.S03_OpenThePort
                    Try
                        ' On success the state moves to S04_Restabit with the rest counter at
                        ' zero.
                        Ser1.PortName = Ports(PortToCheck)
                        Log("PortName=" & Ports(PortToCheck))
                        Ser1.Open()
                    Catch ex As Exception
                        Log("Error Opening")
                        ' With the += 1 below, the state goes on to test the next port.
                        PortToCheck += 1
                        MyState = MyStates.S01_Initializing
                        tmrMain.Interval = 500
                    End Try
                    Resting = 0
                    MyState += 1

                Case MyStates.S04_Restabit
                    tmrMain.Interval = 60
                    ' At 60 ms per tick, Resting is 0.06 after one tick, which already exceeds
                    ' TimeBetweenCommands of 0.05, so the next command goes out on the first tick.
                    Resting += CType(sender, Timer).Interval / 1000

                    ' A pending debit takes priority over a refund or status request and is sent
                    ' at once.
                    If _TimeToDebit = True Then
                        DebitRequest()
                    ElseIf Resting > TimeBetweenCommands Then
                        'give refund
                        If _FlagGiveRefund Then
                            _FlagGiveRefund = False
                            MyState = MyStates.S13_RequestGiveRefund
                            _AmountDepositedStable = 0.00
                            'Get Status from the unit
                        Else
                            MyState = MyStates.S04_RequestStatus
                        End If

                    End If

                Case MyStates.S04_RequestStatus
                    If _TimeToDebit Then
                        DebitRequest()
                    Else
                        Log("Status Request")
                        Dim st As String
                        st = ""
                        ' Clears Rxlen and ResponseReady before writing, so the reply is collected
                        ' from the start of Rxbuf.
                        SendToCoin(st)
                        CommTimer = 0
                        MyState += 1
                    End If

                Case MyStates.S05_WaitingStatus
                    ' A debit queued while waiting is sent at once; the status reply being waited
                    ' on is dropped, because the send resets the receive buffer.
                    If ResponseReady Then
                        If _TimeToDebit Then
                            DebitRequest()
                        Else
                            Online = True
                            ' The third byte of the reply holds the status bits: bit value 1 gives
                            ' StatusBusy (any nonzero result converts to True), and bit value 16
                            ' gives the eject latch.
                            Dim Temp As Integer = Rxbuf(2)
                            'populate into provate & public variables for other module
                            StatusBusy = Temp And 1
                            If StatusBusy Then
                                lblBusy.Text = "YES"
                            Else
                                lblBusy.Text = "NO"
                            End If
                            StatusEjectPressed = Temp And 16

                            ' An eject starts a refund only if no debit has started within the
                            ' conflict window; the refund then blocks debits for that same window.
                            If StatusEjectPressed = True And ConflictPrevention_DebitStarted_ReturnDisallowed = False Then
                                ConflictPrevention_ReturnStarted_DebitDisallowed = True
                                MyState = MyStates.S13_RequestGiveRefund
                                _AmountDepositedStable = 0.00
                            Else
                                Resting = 0
                                MyState = MyStates.S06_Restabit

                            End If
                        End If
                    Else
                        ' CommTimer counts seconds at the current 60 ms interval, so about 50
                        ' ticks without a full reply pass before it goes over 3.
                        CommTimer += tmrMain.Interval / 1000
                        If CommTimer > 3 Then
                            Log("Timed Out")
                            ' A status timeout moves on to the next port in the list, while
                            ' timeouts in later states go back to S01 and rescan all ports.
                            PortToCheck += 1
                            MyState = MyStates.S02_TestingPort
                        End If
                    End If
                    'After the status I get a response back for Coin Status.

                Case MyStates.S06_Restabit
                    If _TimeToDebit Then
                        DebitRequest()
                    Else

                        Resting += CType(sender, Timer).Interval / 1000
                        If Resting > TimeBetweenCommands Then

                            ' TimeToEnableHost starts True and is raised again by tmrSetHost, so
                            ' the host-enable command is sent on the first pass and then each time
                            ' that timer ticks; otherwise the loop goes straight to the balance
                            ' request.
                            If TimeToEnableHost Then
                                TimeToEnableHost = False
                                'device is ony responsive when it is IDLE and if it HOSTENABLED
                                MyState = MyStates.S07_EnableHostControl
                            Else
                                If _TimeToDebit Then
                                    MyState = MyStates.S16_RequestDebit
                                Else
                                    MyState = MyStates.S10_RequestBalance
                                End If
                            End If
                        End If
                    End If

                ' The reply to this command is waited for in S08 but its content is not read.
                Case MyStates.S07_EnableHostControl
                    'Enable Host control
                    If _TimeToDebit Then
                        DebitRequest()
                    Else
                        Dim a As String
                        a = ""
                        SendToCoin(a)
                        CommTimer = 0
                        MyState += 1
                    End If

                Case MyStates.S08_WaitingHostControl
                    If ResponseReady Then
                        If _TimeToDebit Then
                            DebitRequest()
                        Else
                            Resting = 0
                            MyState = MyStates.S09_Restabit
                        End If
                    Else
                        CommTimer += tmrMain.Interval / 1000
                        ' With no reply in about 3 seconds, the state machine goes back to S01 and
                        ' rebuilds the port list.
                        If CommTimer > 3 Then
                            MyState = MyStates.S01_Initializing
                        End If
                    End If

                Case MyStates.S09_Restabit
                    If _TimeToDebit Then
                        DebitRequest()
                    Else

                        Resting += CType(sender, Timer).Interval / 1000
                        If Resting > TimeBetweenCommands Then
                            ' Moves to S10_RequestBalance.
                            MyState += 1
                        End If
                    End If

                Case MyStates.S10_RequestBalance
                    If _TimeToDebit Then
                        DebitRequest()
                    Else
                        'request balance
                        Dim a As String
                        a = ""
                        SendToCoin(a)
                        CommTimer = 0
                        MyState += 1
                    End If

                Case MyStates.S11_WaitingBalance
                    Dim timestr As String
                    If ResponseReady Then
                        'convert information


                        If _TimeToDebit = True Then
                            DebitRequest()
                        Else
                            'update cash deposited only if change in balance
                            timestr = Format(Now, "hh:mm:ss")
                            Try
                                ' The masking count goes down before the comparison below, so on
                                ' the tenth balance reply after a debit the getters already show
                                ' real values.
                                If _WaitForDebit > 0 Then
                                    _WaitForDebit -= 1
                                End If
                                Dim highByte As Double
                                Dim depositAmount As Double
                                Dim lowByte As Double
                                lowByte = Rxbuf(5)
                                highByte = Rxbuf(4)
                                ' Bytes 4 and 5 hold the balance in cents, high byte first: for
                                ' example 01 and 2C give 256 + 44 = 300, which is 3.00.
                                depositAmount = ((highByte * 256) + lowByte) / 100
                                'Now, Let's just say we see the same value twice
                                If AmountDepositedRaw = depositAmount Then
                                    AmountDepositedStable = depositAmount
                                End If
                                AmountDepositedRaw = depositAmount
                                ' Shows the raw and stable amounts with the time of reading on the
                                ' database form.
                                My.Forms.frmDatabase.Balance = "(Raw=" & _AmountDepositedRaw & " Stable=" & _AmountDepositedStable & " " & timestr & ")"
                            Catch ex As Exception
                                ' Any failure while parsing or showing the balance resets the raw
                                ' amount, so the next reading cannot count as a repeat.
                                AmountDepositedRaw = 0
                                My.Forms.frmDatabase.Balance = "(Err=" & ex.Message & " Stable=" & _AmountDepositedStable & " " & timestr & ")"
                            End Try
                            Resting = 0
                            MyState = MyStates.S04_Restabit
                        End If
                    Else
                        CommTimer += tmrMain.Interval / 1000
                        If CommTimer > 3 Then
                            MyState = MyStates.S01_Initializing
                        End If
                    End If

                Case MyStates.S13_RequestGiveRefund
                    ' The checksum is appended by SendToCoinByte: these four bytes add up to 45,
                    ' so 00 2D is sent after them.
                    Dim a(3) As Byte
                    a(0) = 2 'length
                    a(1) = 1 'address
                    a(2) = 39 'Command HEX PAY
                    a(3) = 3
                    Dim stri As String
                    stri = SendToCoinByte(a)
                    ' Starts a fresh payment record marked as a refund; it is completed and logged
                    ' when the reply arrives or the wait times out.
                    My.Forms.frmDatabase.Pay.Clear()
                    My.Forms.frmDatabase.Pay.TransType = "Refund"
                    My.Forms.frmDatabase.Pay.Request = stri
                    CommTimer = 0
                    MyState = MyStates.S14_GetRefundResponse

                Case MyStates.S14_GetRefundResponse
                    If ResponseReady Then
                        ' The reply is only logged as hex. Any reply with a good checksum counts
                        ' as done, and the loop goes back to resting.
                        MyState = MyStates.S04_Restabit
                        My.Forms.frmDatabase.Pay.Responselog = "Okay " & ByteToHexString(Rxbuf, Rxlen)
                        My.Forms.frmDatabase.LogPayment()
                    Else
                        CommTimer += tmrMain.Interval / 1000
                        If CommTimer > 3 Then
                            My.Forms.frmDatabase.Pay.Responselog = "Timeout"
                            My.Forms.frmDatabase.LogPayment()
                            MyState = MyStates.S01_Initializing
                        End If
                    End If

                Case MyStates.S16_RequestDebit
                    ' DebitRequest already sets S17_WaitDebitResponse and resets CommTimer, so the
                    ' next line only repeats that state.
                    DebitRequest()

                    MyState = MyStates.S17_WaitDebitResponse

                Case MyStates.S17_WaitDebitResponse
                    If ResponseReady Then
                        MyState = MyStates.S04_Restabit
                        ' As with refunds, the reply bytes are logged and not checked further; a
                        ' timeout logs "Timed Out" and rescans ports.
                        My.Forms.frmDatabase.Pay.Responselog = "Okay " & ByteToHexString(Rxbuf, Rxlen)
                        My.Forms.frmDatabase.LogPayment()
                    Else
                        CommTimer += tmrMain.Interval / 1000
                        If CommTimer > 3 Then
                            MyState = MyStates.S01_Initializing
                            My.Forms.frmDatabase.Pay.Responselog = "Timed Out"
                            My.Forms.frmDatabase.LogPayment()

                        End If
                    End If
                ' Any state value without its own case, such as S12_Restabit, comes here and
                ' resumes at the status request.
                Case Else
                    '== recovery state ==
                    'we keep getting this error- Once it starts running on it's own it causes trouble
                    ' Slot machine interactions stop.  As if it's stopped getting back a response?
                    ' Hung unit?  We add code to every case at S02, S05- but sometimes it hangs before then.
                    MyState = MyStates.S04_RequestStatus
            End Select
        Finally
            FlagEntered = False
        End Try
    End Sub

    ''' <summary>
    ''' Builds and sends the debit packet from _AmountToDebit, then fills in the payment record with
    ''' the amount, patron, media fee, the hex of the sent bytes and a snapshot of the balances. It
    ''' moves the state to S17_WaitDebitResponse itself, so it can be called from any state, which
    ''' drops whatever reply that state was waiting for.
    ''' </summary>
    Private Sub DebitRequest()
        Dim ds As UInt16
        Dim dslsb As Byte
        Dim dsmsb As Byte

        ' Converts the amount to whole cents; values above 655.35 cannot fit in UInt16.
        ds = CType(_AmountToDebit * 100, UInt16)
        ' The cents go out high byte first: 2.60 gives 260, so the high byte is 1 and the low byte
        ' is 4.
        dsmsb = CType(ds >> 8, Byte)
        dslsb = CType(ds And &HFF, Byte)


        Dim a(6) As Byte
        a(0) = 2 'length
        a(1) = 4 'address
        a(2) = 34 'Command HEX DEBIT
        a(3) = 0

        a(4) = dsmsb
        a(5) = dslsb
        a(6) = 3
        Dim stri As String
        stri = SendToCoinByte(a)
        My.Forms.frmDatabase.Pay.Clear()
        ' The donation flag holds for this one debit only and is cleared here; otherwise TransType
        ' is left as Clear set it.
        If _FlagDonation Then
            _FlagDonation = False
            My.Forms.frmDatabase.Pay.TransType = "Donation"
        End If
        My.Forms.frmDatabase.Pay.Amount = _AmountToDebit.ToString
        My.Forms.frmDatabase.Pay.PatronID = Patron.ID
        My.Forms.frmDatabase.Pay.MediaFee = _MediaFeeTotal.ToString
        My.Forms.frmDatabase.Pay.Request = stri & " (Payment=" & _AmountToDebit & " Raw=" & _AmountDepositedRaw & " Stable=" & _AmountDepositedStable & ")"
        My.Forms.frmDatabase.Pay.Balance = "(Raw=" & _AmountDepositedRaw & " Stable=" & _AmountDepositedStable & ")"

        ' Clearing the flag here stops the states that check _TimeToDebit from sending the same
        ' debit again.
        _TimeToDebit = False
        CommTimer = 0
        MyState = MyStates.S17_WaitDebitResponse

    End Sub

    ''' <summary>
    ''' Appends one line to the on-form log; HEXdisplay clears this same text box from time to time.
    ''' </summary>
    Public Sub Log(ByVal a As String)
        txtLog.AppendText(a & Chr(13) & Chr(10))
    End Sub


    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Runs independently of the state machine and accumulates bytes into Rxbuf until a complete,
    ''' checksum-valid packet is present, then raises ResponseReady for the waiting state to
    ''' consume. Rxlen is reset only by the send functions, so each reply is gathered from the start
    ''' of the buffer.
    ''' </summary>
    Private Sub TmrCommListen_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCommListen.Tick
        If Ser1.IsOpen = False Then
            Exit Sub
        End If
        Dim expectedpacketlength As Integer = 0
        Dim RXavail As Integer
        RXavail = Ser1.BytesToRead
        If RXavail = 0 Then Exit Sub
        'verify there is enough room- if not, this is a bad sign and the buffer is
        'running.  we record a timeout.
        If RXavail + Rxlen >= Rxbuf.Length Then
            Exit Sub
        End If
        Ser1.Read(Rxbuf, Rxlen, RXavail)
        Rxlen += RXavail
        If Rxlen < 2 Then
            Exit Sub
        End If
        ' The second byte gives the packet's payload length; a full packet is that length plus 5
        ' bytes, so a value of 3 needs 8 bytes.
        expectedpacketlength = Rxbuf(1)
        'we can accept a packet of zero length encoding, but this is not sent like that.
        If expectedpacketlength = 0 Then
            expectedpacketlength = 1
        End If
        'ensure we have the entire packet, if not exit
        If (Rxlen < expectedpacketlength + 5) Then
            Exit Sub
        End If
        '->Checks if the checksum is good.
        If (CheckOkay(Rxbuf, Rxlen)) Then
            ResponseReady = True
            HEXdisplay(Rxbuf, Rxlen, "Okay")
            Return
        Else
            ' Pushes CommTimer far past 3 seconds, so the waiting state treats a bad checksum as a
            ' timeout on its next tick.
            CommTimer = 6000
            HEXdisplay(Rxbuf, Rxlen, "Error")
        End If
    End Sub

#Region "Enable CoinOp"

    'the first few bytes of RX buf contain size info and destination address

    Public Function CheckOkay(ByVal Rxbuf() As Byte, ByVal Rxlen As Integer) As Boolean
        ' Adds up every byte except the last two and compares the total, high byte then low byte,
        ' with those last two bytes. For example 02 01 05 00 08 passes, since 2 + 1 + 5 = 8 and
        ' the trailer is 00 08. Fewer than three bytes always fail.
        CheckOkay = False
        If Rxlen < 3 Then
            Return False
        End If
        Dim u As UInt16 = 0
        For n As Integer = 0 To Rxlen - 3
            u += CType(Rxbuf(n), UInt16)
        Next
        Dim cklmsb, ckllsb As Byte
        cklmsb = CType(u >> 8, Byte)
        ckllsb = CType(u And &HFF, Byte)
        If (Rxbuf(Rxlen - 2) = cklmsb) And (Rxbuf(Rxlen - 1) = ckllsb) Then
            Return True
        End If
        If CheckOkay = False Then
            CheckOkay = False
        End If
    End Function


    ''' <summary>
    ''' Sends a command directly, bypassing the state machine; like every send it resets the receive
    ''' buffer. btnDebit and btnDebitNickel share this handler.
    ''' </summary>
    Private Sub BtnDebit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDebit.Click, btnDebitNickel.Click
        Dim s As String
        s = ""
        SendToCoin(s)

    End Sub

    Private Sub BtnDebit25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDebit25.Click
        Dim s As String
        s = ""
        SendToCoin(s)
    End Sub

#End Region

#Region "sendcommand"

    ''' <summary>
    ''' Adds up the character codes of s and returns the total as two characters, high byte first:
    ''' "AB" gives 65 + 66 = 131, so Chr(0) and Chr(131).
    ''' </summary>
    Public Function Checkdigits(ByVal s As String) As String
        Dim i As Integer
        Dim c As String
        Dim sum As UInt16 = 0
        Dim msb, lsb As Byte
        For i = 1 To Len(s)
            c = Mid(s, i, 1)
            sum += Asc(c)
        Next i
        msb = CType(sum >> 8, Byte)
        lsb = CType(sum And &HFF, Byte)
        Return Chr(msb) & Chr(lsb)
    End Function

#End Region

#Region "serialcode"

    ''' <summary>
    ''' Writes the string followed by its two-character checksum. The receive state is reset even
    ''' when the port is closed, and write errors are ignored, so a failed send shows up only as a
    ''' timeout in the waiting state.
    ''' </summary>
    Public Sub SendToCoin(ByVal m As String)
        Rxlen = 0
        ResponseReady = False
        'again- This stuff doesn't matter so much
        'the important aspect is to get the correct command sent
        'to execute the correct action
        If Ser1.IsOpen = False Then
            Exit Sub
        End If

        Dim fullstr As String
        fullstr = m & Checkdigits(m)
        Try
            Ser1.Write(fullstr)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends the bytes and then a two-byte checksum made the same way CheckOkay checks replies, by
    ''' summing all bytes and sending the high byte first. It returns the hex of what was written,
    ''' for payment logs: an empty string when the port is closed, and only the first part when the
    ''' checksum write fails.
    ''' </summary>
    Public Function SendToCoinByte(ByVal ba() As Byte) As String
        SendToCoinByte = ""
        Rxlen = 0
        ResponseReady = False
        'again- This stuff doesn't matter so much
        'the important aspect is to get the correct command sent
        'to execute the correct action
        If Ser1.IsOpen = False Then
            Exit Function
        End If


        Dim u As UInt16 = 0
        For n As Integer = 0 To ba.Length - 1
            u += CType(ba(n), UInt16)
        Next
        Dim cklmsb, ckllsb As Byte
        cklmsb = CType(u >> 8, Byte)
        ckllsb = CType(u And &HFF, Byte)
        Dim ba2(1) As Byte
        ba2(0) = cklmsb
        ba2(1) = ckllsb
        Try
            Ser1.Write(ba, 0, ba.Length)
            SendToCoinByte = ByteToHexString(ba)
            Ser1.Write(ba2, 0, ba2.Length)
            SendToCoinByte &= ByteToHexString(ba2)
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Logs the first l bytes as two-digit hex followed by desc. Every 101st call clears the log
    ''' first, and calls with l = 0 count towards that too.
    ''' </summary>
    Public Sub HEXdisplay(ByVal a() As Byte, ByVal l As Integer, ByVal desc As String)
        'clear the log after several times so that no memory out crash
        Static flagenter As Integer = 0
        flagenter += 1
        If flagenter > 100 Then
            txtLog.Clear()
            flagenter = 0
        End If

        Dim s, ss As String
        Dim displaydecimalvalue As Integer
        s = ""
        ss = ""
        If l = 0 Then
            Exit Sub
        End If
        For g As Integer = 0 To l - 1
            displaydecimalvalue = a(g)
            ' Padding with "00" and keeping the last two characters gives two digits for every
            ' byte: 10 becomes "000A" and then "0A".
            ss = "00" & Hex(displaydecimalvalue)
            ' last 2 characters
            ss = ss.Substring(Len(ss) - 2)
            s = s & ss & " "
        Next
        txtLog.AppendText(s & " " & desc & Chr(13) & Chr(10))
    End Sub

    Public Function ByteToHexString(ByVal a() As Byte) As String
        ByteToHexString = ""
        Dim s, ss As String
        Dim dvl As Integer
        s = ""
        ss = ""
        For g As Integer = 0 To a.Length - 1
            dvl = a(g)
            ss = "00" & Hex(dvl)
            ' last 2 characters
            ss = ss.Substring(Len(ss) - 2)
            s = s & ss & " "
        Next
        ByteToHexString = s
    End Function

    ''' <summary>
    ''' Formats only the first l bytes, for a buffer larger than its data such as Rxbuf; any
    ''' exception, such as l running past the array, returns an empty string instead of a partial
    ''' one.
    ''' </summary>
    Public Function ByteToHexString(ByVal a() As Byte, ByVal l As Integer) As String
        Try
            Dim s, ss As String
            Dim dvl As Integer
            s = ""
            ss = ""
            For g As Integer = 0 To l - 1
                dvl = a(g)
                ss = "00" & Hex(dvl)
                ' last 2 characters
                ss = ss.Substring(Len(ss) - 2)
                s = s & ss & " "
            Next
            Return s
        Catch ex As Exception
            Return ""
        End Try

    End Function

#End Region

#Region "comm variables"

    Public StatusBusy As Boolean = False
    Public StatusCardPresent As Boolean = False
    Public StatusCashPresent As Boolean = False
    ''' <summary>
    ''' Seconds of rest needed between commands; compared with Resting, which grows by the timer
    ''' interval in seconds.
    ''' </summary>
    Private TimeBetweenCommands As Double = 0.05

    Private TimeToEnableHost As Boolean = True
    ''' <summary>
    ''' The numbers match the order the state machine steps through with MyState += 1, so states
    ''' that advance that way must stay next to each other.
    ''' </summary>
    Enum MyStates
        S01_Initializing = 0
        S02_TestingPort = 1
        S03_OpenThePort = 2
        S04_Restabit = 3
        S04_RequestStatus = 4
        S05_WaitingStatus = 5
        S06_Restabit = 6
        S07_EnableHostControl = 7
        S08_WaitingHostControl = 8
        S09_Restabit = 9
        S10_RequestBalance = 10
        S11_WaitingBalance = 11
        S12_Restabit = 12
        S13_RequestGiveRefund = 13
        S14_GetRefundResponse = 14
        S16_RequestDebit = 15
        S17_WaitDebitResponse = 16
    End Enum


    Public MyState As MyStates = MyStates.S01_Initializing
    Private PortToCheck As Integer = 0
    Private NumPorts As Integer = 0
    Private Ports() As String
    Private CommTimer As Double = 0.0

    Private Resting As Double = 0


    ''' <summary>
    ''' Receive buffer of 1001 bytes shared by the listener, the checksum test and the reply
    ''' parsers.
    ''' </summary>
    Private Rxbuf(1000) As Byte
    Private Rxlen As Integer = 0


    Private Response() As Byte
    Private ResponseReady As Boolean = False
    Private CommTimeout As Boolean = False

#End Region

    ''' <summary>
    ''' Requests that the host-enable command be sent again at the next pass through S06_Restabit.
    ''' </summary>
    Private Sub TmrSetHost_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSetHost.Tick
        'ready to set the host
        TimeToEnableHost = True

    End Sub
End Class
