''' <summary>
''' Asks after check-in whether to print a receipt (ReceiptOption_CI = UserDecides). frmCheckIn
''' only shows it, so the timeout restarts whenever it becomes visible. Yes prints, No and the
''' timeout print nothing; all three go back to the card screen.
''' </summary>
Public Class frmPrintCheckInReceipt

    ''' <summary>
    ''' Seconds. tmrTimeout keeps the 100 ms default interval.
    ''' </summary>
    Dim TimeElapsed As Double = 0

    Private Sub BtnYes_Click(sender As Object, e As EventArgs) Handles btnYes.Click
        Sound(LangID, "050_take")
        PrintCheckInReceipt.PrintInBackground()
        GotoFormCard()
    End Sub

    Private Sub BtnNo_Click(sender As Object, e As EventArgs) Handles btnNo.Click
        GotoFormCard()
    End Sub

    Sub GotoFormCard()
        tmrTimeout.Enabled = False
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
    End Sub

    Private Sub FrmPrintCheckInReceipt_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            Label1.Text = Language.Mess(45)
            btnYes.Text = Language.Mess(46)
            btnNo.Text = Language.Mess(47)
            TimeElapsed = 0
            tmrTimeout.Enabled = True
            Sound(LangID, "045_receipt")
        End If
    End Sub

    Private Sub TmrTimeout_Tick(sender As Object, e As EventArgs) Handles tmrTimeout.Tick
        If TimeElapsed >= 9.9 Then
            GotoFormCard()
        End If
        TimeElapsed += tmrTimeout.Interval / 1000
    End Sub

    Private Sub FrmPrintCheckInReceipt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If FlagFullScreen Then
            If Not Opt.Options.DisplayMouse Then Cursor.Hide()
            FullScreen(Me)
        End If
    End Sub
End Class
