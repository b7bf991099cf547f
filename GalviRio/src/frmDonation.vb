' Lets a customer donate the credit on hand, get it refunded, or let the screen time out. Start
' resets the state and turns on two timers. tmrTimeout counts toward ScreenTimeOut and, when it
' runs out, accepts the donation. tmrUpdate polls frmCoin, restarts the countdown whenever the raw
' amount changes, and leaves once the "donation" value drops to zero. Every exit goes through
' GotoFormCard, which stops both timers before frmCard starts.
Imports UsbLibrary
Imports Microsoft.VisualBasic.FileIO

Public Class frmDonation

    ''' <summary>
    ''' Seconds before the screen times out; Start overwrites this with 60.
    ''' </summary>
    Public ScreenTimeOut As Double = 20

    Private Initializing As Boolean = True
    Private TimeElapsed As Double = 0.0
    Private PaidSoFar As Decimal
    ''' <summary>
    ''' Set while a tick runs, so a tick that fires during another one exits at once.
    ''' </summary>
    Dim tmrUpdateBusy As Boolean = False
    Private PreviousAmountOnHand As Decimal ' amount at last check
    Private TotalPayment As Decimal
    Private Sub btnYes_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnReturnChange_Click(sender As Object, e As EventArgs) Handles btnReturnChange.Click

        ' Both timers stop before the refund, so a tick cannot accept the donation or switch
        ' screens while the refund runs.
        tmrUpdate.Enabled = False
        tmrTimeout.Enabled = False

        frmCoin.GiveRefund()
        GotoFormCard()

    End Sub

    Public Sub GotoFormCard()
        TimersStopForScreenExit()
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
        frmCard.Show()

    End Sub
    Public Sub Start()


        Opt.Options.GetForm(Me)

        Initializing = True

        ScreenTimeOut = 60   ' set at Initialize time !

        PreviousAmountOnHand = 0
        ' Initializing is still True here, so setting the box does not fire a donation.
        chkDonationYes.Checked = True
        TotalPayment = 0

        ShowTotalDue()

        TimersInitialize()

        Sound(LangID, "065_donation")

        Initializing = False
    End Sub
    Public Sub Showitems()

    End Sub

    Private Sub frmDonation_Load(sender As Object, e As EventArgs) Handles Me.Load
        If FlagFullScreen Then
            If Not Opt.Options.DisplayMouse Then
                Cursor.Hide()
            End If
            FullScreen()
        Else

            Me.ControlBox = True
            Me.MinimizeBox = True
            Me.MaximizeBox = True
            Me.WindowState = FormWindowState.Normal

        End If
    End Sub
    Private Sub FullScreen()
        If FlagFullScreen Then
            modGlobals.FullScreen(Me)
        End If
    End Sub



    Private Sub TimersStopForScreenExit()

        tmrTimeout.Enabled = False
        TimeElapsed = 0
        tmrUpdate.Enabled = False

    End Sub
    Private Sub TimersInitialize()

        TimeElapsed = 0
        tmrTimeout.Enabled = True ' All Timeouts in this form are caused by this timer
        tmrUpdateBusy = False
        tmrUpdate.Enabled = True


    End Sub

    Private Sub tmrTimeout_Tick(sender As Object, e As EventArgs) Handles tmrTimeout.Tick

        ' The check comes before the increment, so leaving the screen takes one more tick after
        ' the time is used up.
        If TimeElapsed >= ScreenTimeOut Then
            tmrTimeout.Enabled = False
            AcceptDonation()
            GotoFormCard()
        Else
            ' For example, an Interval of 500 ms adds 0.5 per tick, so a 60-second timeout takes
            ' 120 ticks; the label shows the seconds left.
            TimeElapsed += (tmrTimeout.Interval / 1000)
            lblTimer.Text = ":" & Format(ScreenTimeOut - TimeElapsed, "0.0")
        End If

    End Sub

    Private Sub tmrUpdate_Tick(sender As Object, e As EventArgs) Handles tmrUpdate.Tick
        ' updates status line at right periodically

        If tmrUpdateBusy Then Exit Sub

        tmrUpdateBusy = True

        ' Any change in the amount on hand, such as a coin inserted, restarts the countdown from
        ' zero.
        If PreviousAmountOnHand <> frmCoin.AmountRaw("Don 1") Then
            ' user inserted a coin or bill
            PreviousAmountOnHand = frmCoin.AmountRaw("Don 2")
            TimeElapsed = 0   ' reset the timer
        End If

        If frmCoin.Online Then
            lblStatus.Text = "Online"

            txtTotal.Text = Format(frmCoin.AmountRaw("Don 3"), "$ 0.00")

            PaidSoFar = CDec(frmCoin("donation"))

            ' Once nothing is left to donate, the form moves on to the card screen.
            If PaidSoFar <= 0 Then
                GotoFormCard()
            End If

        Else
            lblStatus.Text = "Not Available"
        End If

        tmrUpdateBusy = False
    End Sub

    Public Sub RecordPayment(ByVal description As String, ByVal amount As Decimal)

    End Sub


    Private Sub ChkDonationYes_CheckedChanged(sender As Object, e As EventArgs) Handles chkDonationYes.CheckedChanged

        ' Skips the change made by Start, so only a click by the user donates and leaves.
        If Initializing Then Exit Sub

        AcceptDonation()
        Sound(LangID, "051_thankyou")
        GotoFormCard()

    End Sub
    Public Sub AcceptDonation()
        frmCoin.Debit(CDec(frmCoin("donation acc")), 0D, True)
    End Sub
    Public Sub ShowTotalDue()

    End Sub
End Class
