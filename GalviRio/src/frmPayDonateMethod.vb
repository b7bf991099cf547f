''' <summary>
''' Offers the choice of paying or donating by card or by cash, and falls back to frmCard on cancel
''' or after about 9.9 seconds without a choice. Each exit turns the timer off, then starts and
''' shows the next form and hides this one. Call Start each time the form is shown to reset the
''' timeout.
''' </summary>
Public Class frmPayDonateMethod
    Dim TimeElapsed As Double = 0

    Private Sub btnPayByCard_Click(sender As Object, e As EventArgs) Handles btnPayByCard.Click
        Call GotoFormPayDonateCardAmount()
    End Sub
    Public Sub GotoFormPayDonateCardAmount()
        'goto payment/donate Card selected
        tmrTimeout.Enabled = False
        frmPayDonateCardAmount.Start()
        frmPayDonateCardAmount.Show()
        Me.Hide()
        Application.DoEvents()
    End Sub

    Private Sub btnPayWithCash_Click(sender As Object, e As EventArgs) Handles btnPayWithCash.Click
        tmrTimeout.Enabled = False
        frmDonationNew.Init()
        frmDonationNew.Show()
        Me.Hide()
        frmDonationNew.Show()
    End Sub
    Public Sub GotoFormCard()
        'goto form Card
        tmrTimeout.Enabled = False
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
        Application.DoEvents()
    End Sub
    Public Sub Start()
        ' Without this reset, an earlier visit's elapsed time would carry over and shorten the
        ' timeout.
        TimeElapsed = 0
        tmrTimeout.Enabled = True
    End Sub
    Private Sub frmPayDonateMethod_Load(sender As Object, e As EventArgs) Handles Me.Load
        If FlagFullScreen Then
            If Opt.Options.DisplayMouse = False Then System.Windows.Forms.Cursor.Hide()
            Call FullScreen(Me)
        End If

    End Sub

    Private Sub frmPrintReceipt_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
    End Sub

    Private Sub tmrTimeout_Tick(sender As Object, e As EventArgs) Handles tmrTimeout.Tick

        ' The check runs before the tick's time is added, so with a 1000 ms interval the switch
        ' comes on the eleventh tick, when the total reads 10.
        If TimeElapsed >= 9.9 Then
            tmrTimeout.Enabled = False
            GotoFormCard()
        End If
        TimeElapsed += tmrTimeout.Interval() / 1000
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        GotoFormCard()
    End Sub
End Class
