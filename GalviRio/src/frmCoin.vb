' Fronts two coin acceptor drivers, frmCoinACS and FrmCoinJamex, and routes amount reads, refunds
' and debits to whichever one the main timer last found online. Init must enable tmrMain before
' any mode is chosen; until then CoinMode stays None, Amount reads zero and AmountRaw returns
' whatever _Raw last held. Debit sets a conflict flag that arms tmrConflictPrevention, and that
' timer's next tick clears both conflict flags together. The two status properties act as one-shot
' latches, where a read that returns True also resets them.
Partial Public Class frmCoin
    Public Enum CoinModes
        None = 0
        ACS = 1
        Jamex = 2
    End Enum

    Private CoinMode As CoinModes = CoinModes.None 'General coin mode flag [0=none 1=ACS 2=jamex]
    Private _Raw As Decimal = 0
    Private AmountToDebit As Decimal = 0
    Private _MediaFeeTotal As Decimal = 0 'amount due for fees
    Private TimeToDebit As Boolean = False
    Private WaitForDebit As Integer = 0 'counter counter


    Private FlagDonation As Boolean = False

    Private _ConflictPrevention_DebitStarted_ReturnDisallowed As Boolean = False
    Private _ConflictPrevention_ReturnStarted_DebitDisallowed As Boolean = False
    Private Response() As Byte
    Private Ports() As String
    Private ResponseReady As Boolean = False
    Private CommTimeout As Boolean = False

    Public StatusBusy As Boolean = False
    Public StatusCardPresent As Boolean = False
    Private _StatusNewBalUpdateSuccess As Boolean = False

    Public StatusCashPresent As Boolean = False
    Private _StatusEjectPressed As Boolean = False
    Public MyState As MyStates = MyStates.S01_Initializing
    Enum MyStates
        S01_Initializing
        S02_TestingPort
        S03_OpenThePort
        S04_Restabit
        S04_RequestStatus
        S05_WaitingStatus
        S06_Restabit
        S07_EnableHostControl
        S08_WaitingHostControl
        S09_Restabit
        S10_RequestBalance
        S11_WaitingBalance
        S12_Restabit
        S13_RequestGiveRefund
        S14_GetRefundResponse
        S16_RequestDebit
        S17_WaitDebitResponse
    End Enum

    Private _Online As Boolean
    Public ReadOnly Property Online As Boolean
        Get
            ' True whenever the last timer tick selected ACS or Jamex, so it can change between
            ' calls without any call on this form.
            Return If(CoinMode = CoinModes.None, False, True)
        End Get
    End Property

    ''' <summary>
    ''' As the default property, it is read as frmCoin("caller"); the key is only logged and never
    ''' chooses the value. Jamex gives its live value and ACS its stable deposited amount. Writes
    ''' reach only ACS, so setting it in Jamex or None mode has no effect.
    ''' </summary>
    Default Public Property Amount(ByVal who As String) As Double
        Get
            txtLog.AppendText(who & vbCrLf)
            Amount = 0
            If CoinMode = CoinModes.Jamex Then
                Amount = FrmCoinJamex.GetLiveValue()
            ElseIf CoinMode = CoinModes.ACS Then
                Amount = frmCoinACS.AmountDepositedStable
            End If
        End Get
        Set(ByVal Value As Double)
            If CoinMode = CoinModes.ACS Then frmCoinACS.AmountDepositedStable = Value
        End Set
    End Property

    Public Sub Init(Optional ByVal Testing As Boolean = False)
        If Testing Then
            Me.Show()
            Dim p As New System.Drawing.Point(1000, 500)
            Me.Location = p
        End If

        ' Mode detection runs only from this timer, so without Init the form never leaves None
        ' mode.
        tmrMain.Enabled = True
    End Sub

    Public Sub GiveRefund()
        ' In None mode the refund request is dropped without any notice.
        If CoinMode = CoinModes.Jamex Then
            FrmCoinJamex.GiveRefund()
        End If

        If CoinMode = CoinModes.ACS Then
            frmCoinACS.GiveRefund()
        End If
    End Sub

    Public Property AmountRaw(who As String) As Decimal
        Get
            ' The getter caches the driver value in _Raw and shows it in txtVal. In None mode it
            ' returns the value left from before the acceptor went offline.
            txtLog.AppendText("Raw:" & who & vbCrLf)

            If CoinMode = CoinModes.Jamex Then
                _Raw = FrmCoinJamex.GetLastValue()
            End If

            If CoinMode = CoinModes.ACS Then
                _Raw = frmCoinACS._AmountDepositedRaw
            End If

            txtVal.Text = _Raw
            txtVal.Refresh()
            Return _Raw
        End Get

        Set(ByVal value As Decimal)
            If CoinMode = CoinModes.ACS Then
                frmCoinACS._AmountDepositedRaw = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns False only while a return holds the lock. Otherwise it returns True at once, without
    ''' waiting for the device to confirm the debit.
    ''' </summary>
    Public Function Debit(amt As Decimal, MediaFee As Decimal, Optional ByVal Donation As Boolean = False) As Boolean
        Debit = True
        If ConflictPrevention_ReturnStarted_DebitDisallowed Then Return False
        ' Blocks returns until tmrConflictPrevention next ticks.
        ConflictPrevention_DebitStarted_ReturnDisallowed = True


        ' The flag is only ever set here, and a later debit that is not a donation does not clear
        ' it.
        If Donation Then FlagDonation = True

        _MediaFeeTotal = MediaFee
        AmountToDebit = amt
        TimeToDebit = True
        ' Zeroes the ACS raw deposit through the setter before the device debit. In Jamex mode the
        ' setter does nothing.
        AmountRaw("coin debit") = 0
        ' Clears the ACS stable amount directly, whatever the current mode.
        frmCoinACS._AmountDepositedStable = Nothing

        If CoinMode = CoinModes.Jamex Then
            FrmCoinJamex.Debit(amt)
        ElseIf CoinMode = CoinModes.ACS Then
            ' Only the ACS driver receives the media fee and the donation flag.
            frmCoinACS.Debit(amt, MediaFee, Donation)
        End If

        WaitForDebit = 10
    End Function

    Private Property ConflictPrevention_DebitStarted_ReturnDisallowed As Boolean
        Get
            Return _ConflictPrevention_DebitStarted_ReturnDisallowed
        End Get
        Set(value As Boolean)
            _ConflictPrevention_DebitStarted_ReturnDisallowed = value
            ' The timer is armed only on True, so clearing a flag never starts the countdown.
            If value Then tmrConflictPrevention.Enabled = True
        End Set
    End Property

    Private Property ConflictPrevention_ReturnStarted_DebitDisallowed As Boolean
        Get
            Return _ConflictPrevention_ReturnStarted_DebitDisallowed
        End Get
        Set(value As Boolean)
            _ConflictPrevention_ReturnStarted_DebitDisallowed = value
            If value Then tmrConflictPrevention.Enabled = True

        End Set
    End Property

    ''' <summary>
    ''' A single tick releases both locks at once. Because enabling a timer that is already running
    ''' does not restart it, a lock lasts at most one interval from when the timer was first armed.
    ''' </summary>
    Private Sub tmrConflictPrevention_Tick(sender As Object, e As EventArgs) Handles tmrConflictPrevention.Tick
        ConflictPrevention_DebitStarted_ReturnDisallowed = False
        ConflictPrevention_ReturnStarted_DebitDisallowed = False
        tmrConflictPrevention.Enabled = False
    End Sub

    Public Property StatusNewBalUpdateSuccessful As Boolean
        Get
            ' Read-and-clear latch: the first read after a True set returns True, and later reads
            ' return False until it is set again.
            If _StatusNewBalUpdateSuccess Then
                _StatusNewBalUpdateSuccess = False
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            ' Setting False is ignored, so only a read can clear the latch.
            If value Then _StatusNewBalUpdateSuccess = True
        End Set
    End Property

    Public Property StatusEjectPressed As Boolean
        Get
            If _StatusEjectPressed Then
                _StatusEjectPressed = False
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            If value Then _StatusEjectPressed = True
        End Set
    End Property

    Private Sub TmrMain_Tick(sender As Object, e As EventArgs) Handles tmrMain.Tick
        ' When coin payment is disabled, detection stops and CoinMode keeps its last value.
        If Not Opt.Payment.CoinEnabled Then Exit Sub

        Static DonateTminus5 As Boolean = False

        If Not DonateTminus5 Then
            DonateTminus5 = True
            DonateTminus5 = False
        End If

        ' The ACS driver starts once; the mode follows the acceptor that answers.
        Static Started As Boolean = False
        If Not Started Then
            Started = True
            frmCoinACS.Init()
        End If
        ' ACS wins whenever it is online, and Jamex is used only as the alternative. The mode is
        ' re-evaluated on every tick, so it can switch partway through a session.
        If frmCoinACS.Online Then
            CoinMode = CoinModes.ACS
        ElseIf FrmCoinJamex.Online Then
            CoinMode = CoinModes.Jamex
        Else
            CoinMode = CoinModes.None
        End If
        lblDevice.Text = CoinMode.ToString()
    End Sub

    Public Sub Log(ByVal a As String)
        txtLog.AppendText(a & vbCrLf)
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub BtnDebit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDebit.Click, btnDebitNickel.Click
    End Sub

    Private Sub BtnDebit25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDebit25.Click
    End Sub

    ''' <summary>
    ''' Formats the first l bytes as two-digit uppercase hex, each followed by a space. For example,
    ''' {&amp;H0A, &amp;HFF} with l = 2 gives "0A FF ". Any exception, such as l exceeding the array
    ''' length, returns an empty string instead of partial output.
    ''' </summary>
    Public Function ByteToHexString(ByVal a() As Byte, ByVal l As Integer) As String
        Try
            Dim bx As Integer
            Dim b As Integer
            Dim s As String = ""
            Dim sx As String = ""
            For b = 0 To l - 1
                bx = a(b)
                sx = "00" + Hex(bx)
                ' Taking the last two characters pads single digits. For example, 5 becomes "005"
                ' and then "05".
                sx = sx.Substring(Len(sx) - 2)
                s = s + sx + " "
            Next
            ByteToHexString = s

        Catch ex As Exception
            ByteToHexString = ""
        End Try

    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        txtLog.Clear()
    End Sub
End Class
