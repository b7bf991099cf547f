''' <summary>
''' Kiosk screen where a donor picks a card donation amount, or gets sent back to the card screen.
''' The caption of the clicked amount button is stored in frmTechNetepay.Amount, and then the pinpad
''' screen is started and shown. A timer counts up seconds from Start, and once MAXTIME is reached
''' it returns to frmCard, as Cancel does. Each navigation stops this form's timer before it leaves,
''' and calls the target form's Start before its Show so the target's countdown is reset.
''' </summary>
Public Class frmPayDonateCardAmount
    Private TimeElapsed As Double = 0
    Const MAXTIME As Double = (9.9)
    Private Sub btnPayByCard_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub AmountButton_Click(sender As Object, e As EventArgs) Handles btnOneCent.Click, btnThreeCent.Click, btnTwoCent.Click
        ' The button's caption text itself becomes the amount, so editing a caption changes the
        ' amount passed on.
        frmTechNetepay.Amount = sender.text
        GotoFormPayDonateCardPinpad()
    End Sub
    Public Sub GotoFormPayDonateCardPinpad()
        ' Stopping the timer first keeps a later tick from navigating again from the hidden form.
        tmrTimeout.Enabled = False
        frmPayDonateCardPinpad.Start()
        frmPayDonateCardPinpad.Show()
        Hide()
        Application.DoEvents()
    End Sub
    Public Sub GotoFormCard()
        tmrTimeout.Enabled = False
        frmCard.Start()
        frmCard.Show()
        Hide()
        Application.DoEvents()
    End Sub
    Public Sub Start()
        ' Resets the countdown each time the screen is entered.
        TimeElapsed = 0
        tmrTimeout.Enabled = True
    End Sub
    Private Sub frmPayDonateMethod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FlagFullScreen Then
            If Not Opt.Options.DisplayMouse Then Cursor.Hide()
            FullScreen(Me)
        End If
    End Sub

    Private Sub frmPrintReceipt_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

    End Sub

    Private Sub tmrTimeout_Tick(sender As Object, e As EventArgs) Handles tmrTimeout.Tick
        ' With a 1000 ms interval, ticks add 1 after the check, so the check sees 10 on the
        ' eleventh tick and leaves.
        If TimeElapsed >= (MAXTIME) Then
            tmrTimeout.Enabled = False
            GotoFormCard()
        End If
        ' Interval is in milliseconds, so TimeElapsed counts seconds.
        TimeElapsed += tmrTimeout.Interval / 1000
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        GotoFormCard()
    End Sub
End Class
