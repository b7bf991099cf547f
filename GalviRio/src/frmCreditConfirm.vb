''' <summary>
''' Collects a charge amount for a card that has already been read, then hands off to the
''' authorization screen. The card holder's masked number and name are shown. Start must run before
''' the form is shown: it resets the keypad entry, the payment totals and the countdown, then starts
''' both timers. Each amount control resets the countdown. If the countdown reaches ScreenTimeOut,
''' any coin credit is debited and the user is sent back to the card screen. Submit stores the
''' chosen amount as text in the public _Amount, then stops the timers and leaves.
''' </summary>
Public Class frmCreditConfirm

    ''' <summary>
    ''' Seconds, because TimeElapsed grows by the timer interval divided by 1000 on each tick.
    ''' </summary>
    Public ScreenTimeOut As Double = 60
    Public _Amount As String = ""
    ''' <summary>
    ''' Set while Start runs; btnDone_Click does nothing until Start clears it.
    ''' </summary>
    Private Initializing As Boolean = True
    Private TimeElapsed As Double = 0
    ''' <summary>
    ''' Re-entrancy guard for tmrUpdate_Tick; TimersInitialize clears it before the timer is
    ''' enabled.
    ''' </summary>
    Private tmrUpdateBusy As Boolean = False

    Private PreviousAmountOnHand As Decimal = 0.0
    Private TotalPayment As Decimal




    Private Sub btnCancelSwipe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelSwipe.Click

        tmrUpdate.Enabled = False
        tmrTimeout.Enabled = False
        GotoFormCard()


    End Sub

    Public Sub GotoFormCard()

        ' Stops the countdown first so a late tick cannot debit credit or navigate after this form
        ' is hidden.
        TimersStopForScreenExit()

        ' The next screen is reset before it becomes visible.
        frmCard.Start()

        frmCard.Show()
        Hide()
        frmCard.Show()


    End Sub

    Public Sub GotoFormAuthorize()

        TimersStopForScreenExit()

        frmCreditAuthorize.Start()

        frmCreditAuthorize.Show()
        Hide()
        frmCreditAuthorize.Show()

    End Sub

    Public Sub ResetScreenTimout()
        TimeElapsed = 0
    End Sub


    Public Sub Start()
        Initializing = True
        KeyPadEntry = ""
        ResetScreenTimout()

        PreviousAmountOnHand = 0.0
        TotalPayment = 0.0

        lblAccount.Text = frmCreditCardMagtek._CardNumberMasked
        lblName.Text = frmCreditCardMagtek._FirstName & " " & frmCreditCardMagtek._LastName

        TimersInitialize()
        Initializing = False

    End Sub


    Public Sub Showitems()

    End Sub


    Private Sub frmCreditConfirm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If FlagFullScreen = True Then

            If Not Opt.Options.DisplayMouse Then Cursor.Hide()

            FullScreen(Me)

        End If

    End Sub


    Private Sub TimersStopForScreenExit()
        tmrTimeout.Enabled = False
        TimeElapsed = 0
        tmrUpdate.Enabled = False

    End Sub


    Private Sub TimersInitialize()

        TimeElapsed = 0
        tmrTimeout.Enabled = True

        tmrUpdateBusy = False
        tmrUpdate.Enabled = True

    End Sub


    Private Sub tmrTimeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimeout.Tick

        ' Example: with a 100 ms interval, each tick adds 0.1, the label reads ":59.9" after the
        ' first tick, and the timeout fires after about 600 ticks.
        If TimeElapsed >= ScreenTimeOut Then


            ' Disabled before the debit so that a further tick cannot repeat it.
            tmrTimeout.Enabled = False

            Call AcceptDonation()

            GotoFormCard()

        Else

            TimeElapsed += (tmrTimeout.Interval / 1000.0)

            lblTimer.Text = ":" & Format(ScreenTimeOut - TimeElapsed, "0.0")

        End If

    End Sub


    Private Sub tmrUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdate.Tick

        If Not tmrUpdateBusy Then

            tmrUpdateBusy = True

            tmrUpdateBusy = False
        End If

    End Sub


    Public Sub RecordPayment(ByVal description As String, ByVal amount As Decimal)


    End Sub

    Public Sub AcceptDonation()

        ' Debits the whole current credit amount.
        Call frmCoin.Debit(frmCoin("credit"), 0, True)

    End Sub

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Not Initializing Then

            ' The thank-you sound plays only when credit was actually debited; the return to the
            ' card screen happens either way.
            If frmCoin("credit") > 0 Then

                Call AcceptDonation()

                Language.Sound(Language.LangID, "051_thankyou")

            End If

            GotoFormCard()

        End If

    End Sub

    Private Sub btnSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        If radAmountFive.Checked = True Then
            _Amount = ("5.00")
        ElseIf radAmountTen.Checked = True Then
            _Amount = ("10.00")
        Else
            _Amount = (txtAmountOther.Text)
        End If
        GotoFormAuthorize()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim Amount As String
        ResetScreenTimout()
        If GetAmount() Then
            Try
                ' Val reads the leading number, so "12.5" becomes "12.50" and non-numeric input
                ' becomes "0.00".
                Amount = Format(Val(KeyPadEntry), "#0.00")
            Catch ex As Exception
                Amount = "Err"
            End Try
            txtAmountOther.Text = Amount
        End If
        ' Resetting again restarts the full countdown from the moment the keypad dialog closes.
        ResetScreenTimout()
    End Sub

    Private Sub radAmountOther_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radAmountOther.CheckedChanged
        ResetScreenTimout()
        If radAmountOther.Checked = True Then
            btnEdit.Visible = True
            btnEdit.Enabled = True
            txtAmountOther.Visible = True
        Else
            btnEdit.Visible = False
            btnEdit.Enabled = False
            txtAmountOther.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the keypad is cancelled, leaving txtAmountOther unchanged.
    ''' </summary>
    Function GetAmount() As Boolean
        Dim Result As Boolean = True
        KeyPadHead = "Please Enter Amount"
        KeyPadEntry = ""
        frmKeyPadBig.ShowDialog()
        If frmKeyPadBig.DialogResult <> Windows.Forms.DialogResult.OK Then
            Result = False
        Else
            ' Pressing OK without typing anything keeps the current amount, for example "7.00", so
            ' the caller just reformats it.
            If KeyPadEntry = "" Then KeyPadEntry = txtAmountOther.Text
        End If

        GetAmount = Result
    End Function

    Private Sub radAmountFive_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radAmountFive.CheckedChanged
        ResetScreenTimout()
    End Sub

    Private Sub radAmountTen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radAmountTen.CheckedChanged
        ResetScreenTimout()
    End Sub
End Class
