''' <summary>
''' Shows a thank-you message and sound, then moves on to frmCard after about 3.5 seconds. Start
''' must be called to reset the counter and enable the timer. Each tick then adds up elapsed seconds
''' until GotoFormCard stops the timer, starts and shows frmCard, and hides this form.
''' </summary>
Public Class frmThankYou
  Dim TimeElapsed As Double = 0
  Public Sub GotoFormCard()
    tmrTimeout.Enabled = False
    frmCard.Start()
    frmCard.Show()
    Me.Hide()
    Application.DoEvents()
  End Sub
  Public Sub Start()
    TimeElapsed = 0
    tmrTimeout.Enabled = True
    Sound(LangID, "051_thankyou")
  End Sub
  Private Sub frmThankYou_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    If FlagFullScreen Then
      If Opt.Options.DisplayMouse = False Then
        Cursor.Hide()
      End If
      FullScreen(Me)
    End If
  End Sub
  Private Sub frmPrintReceipt_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    Label1.Text = Mess(51)
  End Sub

    Private Sub tmrTimeout_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTimeout.Tick
    If TimeElapsed >= 3.5 Then
      tmrTimeout.Enabled = False
      GotoFormCard()
    End If
    ' The check runs before the add, so with a 500 ms interval the switch happens on the eighth
    ' tick, when 3.5 seconds have been counted.
    TimeElapsed += tmrTimeout.Interval / 1000
  End Sub
End Class
