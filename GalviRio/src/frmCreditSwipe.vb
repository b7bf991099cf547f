' Runs the card-swipe screen: Init resets state, loops a muted video and starts three timers.
' tmrUpdate then polls the frmCreditCardMagtek flags and moves on to frmCreditConfirm for a good
' read, or shows an expiry notice for an expired card. tmrTimeout counts down ScreenTimeOut
' seconds; when it runs out it calls AcceptDonation and returns to frmCard, which the cancel
' button does without AcceptDonation. Every exit goes through TimersStopForScreenExit so no timer
' or video keeps running while the form is hidden, and Init must be called each time the screen is
' shown to restart them.
Imports System
Imports System.IO
Imports wmpLib
Imports AxWMPLib

''' <summary>
''' Get the credit card swipe
''' </summary>
Public Class frmCreditSwipe
    ''' <summary>
    ''' Seconds without a swipe before returning to frmCard; Init overwrites this default with 60.
    ''' </summary>
    Public ScreenTimeOut As Double = 20.0R
    Dim Initializing As Boolean = True
    ''' <summary>
    ''' Seconds counted so far by tmrTimeout, compared against ScreenTimeOut.
    ''' </summary>
    Dim TimeElapsed As Double = 0
    ''' <summary>
    ''' Set while TmrUpdate_Tick runs so that a tick arriving mid-handler does nothing.
    ''' </summary>
    Dim tmrUpdateBusy As Boolean = False
    Private PreviousAmountOnHand As Decimal = 0D
    Dim TotalPayment As Decimal = 0D

    Private VideoPlayAgain As Boolean = False
    ''' <summary>
    ''' Remaining tmrExpiredMessage ticks before the expiry label hides.
    ''' </summary>
    Dim cntExpiredMessage As Double = 0.0R

    Private Sub BtnCancelSwipe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelSwipe.Click


        tmrUpdate.Enabled = False
        tmrTimeout.Enabled = False
        GotoFormCard()
    End Sub

    Public Sub GotoFormCard()
        TimersStopForScreenExit()

        frmCard.Start()
        frmCard.Show()

        Me.Hide()
        frmCard.Show()
    End Sub

    Public Sub GotoCreditConfirm()
        TimersStopForScreenExit()

        frmCreditConfirm.Start()
        frmCreditConfirm.Show()

        Me.Hide()
        frmCreditConfirm.Show()
    End Sub


    ''' <summary>
    ''' Initialize the card swipe screen
    ''' </summary>
    ''' <remarks>Hides the expired message, starts the video and the timers.
    ''' </remarks>
    Public Sub Init()
        Initializing = True

        ' Discards any swipe read before this screen opened, so only a new swipe advances to
        ' confirmation.
        frmCreditCardMagtek._Dataready = False

        ShowExpired(False)

        Me.ScreenTimeOut = 60.0R

        PreviousAmountOnHand = 0D
        TotalPayment = 0D

        Dim VideoSource As String = ""
        VideoSource = MediaFolder + "cashonly.wmv"
        Me.Player.URL = VideoSource
        Player.settings.mute = True
        Player.Ctlcontrols.play()

        ' Begin the timers
        TimersInitialize()
        ' Only from here on does BtnDone_Click stop ignoring clicks.
        Me.Initializing = False
    End Sub
    Sub Showitems()

    End Sub

    Private Sub FrmCreditSwipe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FlagFullScreen Then
            If Not GalviRio.Opt.Options.DisplayMouse Then
                System.Windows.Forms.Cursor.Hide()
            End If
            FullScreen(Me)
        End If

    End Sub

    Private Sub TimersStopForScreenExit()
        tmrTimeout.Enabled = False
        ' Resetting the count on exit as well as in TimersInitialize keeps a stale count from
        ' carrying over to the next visit.
        TimeElapsed = 0
        tmrUpdate.Enabled = False


        ShowExpired(False)

        Player.Ctlcontrols.stop()
        tmrVideoRepeat.Enabled = False
    End Sub


    ''' <summary>
    ''' Setup the timers.
    ''' </summary>
    ''' <remarks>Each time the screen comes into view, these timers
    ''' must be reset.
    ''' Called by: Init()
    ''' </remarks>
    Private Sub TimersInitialize()

        TimeElapsed = 0

        tmrTimeout.Enabled = True

        Me.tmrUpdateBusy = False
        tmrUpdate.Enabled = True

        tmrVideoRepeat.Enabled = True

    End Sub
    Private Sub TmrTimeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimeout.Tick
        ' Watchdog timer. If we don't get activity, then go back to
        ' the card screen.
        If TimeElapsed >= ScreenTimeOut Then
            tmrTimeout.Enabled = False
            ' The timeout path calls AcceptDonation before leaving; the cancel button leaves
            ' without it.
            AcceptDonation()

            GotoFormCard()
        Else

            ' Interval is in milliseconds, so a 100 ms timer adds 0.1 s per tick and a 60 s
            ' timeout ends after 600 ticks.
            TimeElapsed += tmrTimeout.Interval / 1000
            ' Shows the remaining seconds; for example, 60 - 12.5 gives ":47.5".
            lblTimer.Text = ":" + Format(ScreenTimeOut - TimeElapsed, "0.0")

        End If

    End Sub

    Private Sub TmrUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdate.Tick
        ' Every tick we check on the card reader.
        If Not tmrUpdateBusy Then
            tmrUpdateBusy = True

            If frmCreditCardMagtek._DeviceFound Then
                Me.lblStatus.Text = "Device Active"
            Else
                Me.lblStatus.Text = "Device Not Found"
            End If

            If frmCreditCardMagtek._Dataready Then
                ' Cleared before acting so the same swipe is not handled again on the next tick.
                frmCreditCardMagtek._Dataready = False

                ' An expired card keeps this screen open with the notice shown; the flag is
                ' already cleared, so the next swipe is awaited.
                If frmCreditCardMagtek._Expired Then
                    ShowExpired(True)
                Else
                    GotoCreditConfirm()
                End If
            End If

            tmrUpdateBusy = False
        End If
    End Sub


    ''' <summary>
    ''' Record the payment
    ''' </summary>
    Public Sub RecordPayment(ByVal description As String, ByVal amount As Decimal)

    End Sub

    ''' <summary>
    ''' Record the donation
    ''' </summary>
    ''' <remarks>According to the options directory, move the donation
    ''' from the coin acceptor to cash box or other account
    ''' </remarks>
    Public Sub AcceptDonation()
        frmCoin.Debit(frmCoin("credit swipe acc"), 0, True)
    End Sub

    Private Sub BtnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Initializing Then Exit Sub

        ' Only a positive amount triggers AcceptDonation and the thank-you sound; either way the
        ' screen returns to frmCard.
        If frmCoin("credit swipe") > 0 Then
            AcceptDonation()
            Sound(LangID, "051_thankyou")
        End If

        GotoFormCard()
    End Sub
    Private Sub TmrVideoRepeat_Tick(sender As Object, e As EventArgs) Handles tmrVideoRepeat.Tick
        PlayerStateCheck()
        If VideoPlayAgain Then
            VideoPlayAgain = False
            Player.settings.mute = True
            Player.Ctlcontrols.play()
        End If
    End Sub
    Sub PlayerStateCheck()
        ' Only ended or stopped sets VideoPlayAgain, so the repeat timer restarts the video once
        ' it finishes, while a paused video stays paused.
        Select Case Player.playState
            Case WMPPlayState.wmppsMediaEnded
                VideoPlayAgain = True
            Case WMPPlayState.wmppsStopped
                VideoPlayAgain = True
            Case WMPPlayState.wmppsPaused
            Case WMPPlayState.wmppsPlaying
        End Select
    End Sub
    Sub ShowExpired(flag As Boolean)
        If flag Then
            ' Shows the notice for 150 ticks of tmrExpiredMessage; another expired swipe during
            ' display restarts the count at 150.
            cntExpiredMessage = 150
            lblExpired.Visible = True
            tmrExpiredMessage.Enabled = True
        Else
            cntExpiredMessage = 0
            lblExpired.Visible = False
            tmrExpiredMessage.Enabled = False
        End If

    End Sub

    Private Sub TmrExpiredMessage_Tick(sender As Object, e As EventArgs) Handles tmrExpiredMessage.Tick
        cntExpiredMessage -= 1
        ' Testing below 1 hides the label on the 150th tick, when the count reaches 0.
        If cntExpiredMessage < 1 Then ShowExpired(False)
    End Sub


End Class
