''' <summary>
''' Pinpad screen that starts an EMV card sale and waits for its result before returning to the card
''' screen. Start resets the countdown and the sent flag. Timer ticks then drive everything: the
''' sale is requested once, and the screen leaves as soon as frmTechNetepay's state is no longer
''' Ready. It also leaves after MAXTIME seconds or on Cancel.
''' </summary>
Public Class frmPayDonateCardPinpad
    Private CommandSent As Boolean = False
    Private TimeElapsed As Double = 0
    Const MAXTIME As Double = (500.0)
    Private Sub btnPayByCard_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnPayWithCash_Click(sender As Object, e As EventArgs)
    End Sub
    Public Sub GotoFormCard()
        tmrTimeout.Enabled = False
        frmCard.Start()
        frmCard.Show()
        Hide()
        Application.DoEvents()
    End Sub
    Public Sub Start()
        TimeElapsed = 0
        tmrTimeout.Enabled = True
        ' Cleared on each entry so every visit sends its own single sale request.
        CommandSent = False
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
        ' MAXTIME is in seconds, so with a 1000 ms interval this is about 500 ticks.
        If TimeElapsed >= (MAXTIME) Then
            tmrTimeout.Enabled = False
            GotoFormCard()
        End If
        ' TimeElapsed is still 0 on the first tick after Start, so the sale is sent on the second
        ' tick, one interval later.
        If CommandSent = False And TimeElapsed > 0 Then
            CommandSent = True
            frmTechNetepay.EMVsale()
        ElseIf CommandSent And frmTechNetepay.CurrentState <> frmTechNetepay.States.Ready Then
            ' The sale's result (approved or declined) ends the screen.
            GotoFormCard()
            ' Leaving here skips the time update, and the timer is already off.
            Exit Sub
        End If
        ' Counts seconds from the tick interval in milliseconds.
        TimeElapsed += tmrTimeout.Interval / 1000
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel goes back to the card screen, with the timer disabled.
        GotoFormCard()
    End Sub
End Class
