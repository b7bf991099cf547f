''' <summary>
''' Runs a cash donation screen. Init resets the counters, starts a muted video, starts three timers
''' and plays a prompt. The update timer polls frmCoin for the amount on hand and shows it, and it
''' restarts the countdown whenever that amount changes. When the timeout timer's count reaches
''' ScreenTimeOut, it debits the donation and returns to frmCard. Done debits only when frmCoin
''' reports a positive value, and the change button refunds instead. Every exit goes through
''' GotoFormCard, which stops all timers first.
''' </summary>
Public Class frmDonationNew
    'Temp Variables
    Public ScreenTimeOut As Double = 20

    ''' <summary>
    ''' True while Init runs, so Done clicks are ignored until setup finishes.
    ''' </summary>
    Private Initializing As Boolean = True
    ''' <summary>
    ''' Seconds counted toward ScreenTimeOut; reset whenever the amount on hand changes.
    ''' </summary>
    Private TimeElapsed As Double = 0
    Private PaidSoFar As Decimal = 0

    ''' <summary>
    ''' Stops an update tick from running while a previous one is still busy.
    ''' </summary>
    Private tmrUpdateBusy As Boolean = False

    Private PreviousAmountOnHand As Decimal = 0
    Private TotalPayment As Decimal = 0
    Private VideoPlayAgain As Boolean = False
    '------------------------------------------------------------Control Level Actions-----------------------------------------------------------------------

    '-------------------------------------------------------------Open / Close / Refund-------------------------------------------------------------------
    Private Sub BtnReturnChange_Click(sender As Object, e As System.EventArgs) Handles btnReturnChange.Click

        ' The timers are stopped before the refund so a timeout tick cannot debit the money being
        ' returned.
        tmrUpdate.Enabled = False
        tmrTimeout.Enabled = False

        frmCoin.GiveRefund()
        GotoFormCard()
    End Sub

    Public Sub GotoFormCard()

        'stop all internal timers
        TimersStopForScreenExit()

        'reset and show this screen
        frmCard.Start()

        frmCard.Show()
        Me.Hide()

        frmCard.Show()


    End Sub

    Public Sub Init()

        Initializing = True

        ' Overrides the field default of 20, so each visit allows 60 seconds.
        ScreenTimeOut = 60

        PreviousAmountOnHand = 0
        TotalPayment = 0

        Dim str As String = ""


        str = MediaFolder & "cashonly.wmv"


        Player.URL = str
        Player.settings.mute = True
        Player.Ctlcontrols.play()

        TimersInitialize()

        Sound(LangID, "067_donation")


        Initializing = False


    End Sub

    Public Sub Showitems()

    End Sub

    Private Sub FrmDonationNew_Load(sender As Object, e As EventArgs) Handles Me.Load

        If FlagFullScreen Then
            If Opt.Options.DisplayMouse = False Then
                Windows.Forms.Cursor.Hide()
            End If
            FullScreen(Me)
        End If
    End Sub


    '-------------------------------------------------------------Timers--------------------------------------------------
    Private Sub TimersStopForScreenExit()
        tmrTimeout.Enabled = False
        TimeElapsed = 0

        tmrUpdate.Enabled = False

        Player.Ctlcontrols.stop()
        tmrVideoRepeat.Enabled = False

    End Sub

    Private Sub TimersInitialize()
        TimeElapsed = 0
        tmrTimeout.Enabled = True

        tmrUpdateBusy = False
        tmrUpdate.Enabled = True

        tmrVideoRepeat.Enabled = True
    End Sub

    Private Sub TmrTimeout_Tick(sender As System.Object, e As System.EventArgs) Handles tmrTimeout.Tick

        ' The timer is disabled before the debit so a later tick cannot repeat it.
        If TimeElapsed >= ScreenTimeOut Then
            tmrTimeout.Enabled = False
            AcceptDonation()
            GotoFormCard()
        Else
            ' With an Interval of 100 ms, each tick adds 0.1 s, so the first tick shows ":59.9"
            ' when ScreenTimeOut is 60.
            TimeElapsed += tmrTimeout.Interval / 1000
            lblTimer.Text = ":" & Format(ScreenTimeOut - TimeElapsed, "0.0")
        End If

    End Sub

    Private Sub TmrUpdate_Tick(sender As System.Object, e As System.EventArgs) Handles tmrUpdate.Tick
        If tmrUpdateBusy = True Then Exit Sub
        tmrUpdateBusy = True

        ' Any new cash restarts the countdown, giving the donor the full time again.
        If PreviousAmountOnHand <> frmCoin.AmountRaw("DonNew 1") Then
            PreviousAmountOnHand = frmCoin.AmountRaw("DonNew 2")
            TimeElapsed = 0
        End If


        If frmCoin.Online Then
            lblStatus.Text = "Online"

            txtTotal.Text = Format(frmCoin.AmountRaw("DonNew 3"), "$ 0.00")
            PaidSoFar = frmCoin("Donation New")
        Else
            lblStatus.Text = "Not Available"
        End If

        tmrUpdateBusy = False
    End Sub
    '-------------------------------------------------------------Record Payment------------------------
    Public Sub RecordPayment(ByVal description As String, ByVal amount As Decimal)
    End Sub

    Public Sub AcceptDonation()
        frmCoin.Debit(frmCoin("donation acc"), 0, True)

    End Sub

    Private Sub BtnDone_Click(sender As System.Object, e As System.EventArgs) Handles btnDone.Click

        If Initializing = True Then Exit Sub

        ' Without this check, Done leaves with no debit and no thank-you sound.
        If frmCoin("donation new done") > 0 Then
            AcceptDonation()
            Sound(LangID, "051_thankyou")
        End If

        GotoFormCard()


    End Sub

    Private Sub TmrVideoRepeat_Tick(sender As System.Object, e As System.EventArgs) Handles tmrVideoRepeat.Tick
        PlayerStateCheck()


        ' PlayerStateCheck sets this flag when playback has stopped or ended, which makes the
        ' video loop.
        If VideoPlayAgain = True Then

            VideoPlayAgain = False
            Player.settings.mute = True
            Player.Ctlcontrols.play()

        End If
    End Sub


    Public Sub PlayerStateCheck()

        Select Case Player.playState
            Case WMPLib.WMPPlayState.wmppsStopped
                VideoPlayAgain = True
            ' Paused and playing states leave the flag unchanged.
            Case WMPLib.WMPPlayState.wmppsPaused
            Case WMPLib.WMPPlayState.wmppsPlaying
            Case WMPLib.WMPPlayState.wmppsMediaEnded
                VideoPlayAgain = True
        End Select

    End Sub
End Class
