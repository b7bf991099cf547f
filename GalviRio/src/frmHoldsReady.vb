''' <summary>
''' Tells the patron that holds are waiting for pickup. frmCard shows it when HoldsReady > 0;
''' Continue goes on in frmCard's order (fines when due, else checkout); Exit and the timeout go
''' back to the card screen.
''' </summary>
Public Class frmHoldsReady

    ''' <summary>
    ''' Seconds. tmrTimeout keeps the 100 ms default interval.
    ''' </summary>
    Private TimeElapsed As Double = 0

    Public Sub Start()
        Opt.Options.GetForm(Me)
        lblHolds.Text = Language.Mess(55)
        TimeElapsed = 0
        tmrTimeout.Enabled = True
    End Sub

    Private Sub BtnContinue_Click(sender As Object, e As EventArgs) Handles btnContinue.Click
        tmrTimeout.Enabled = False
        Opt.Options.SaveForm(Me)
        If Patron.Hasfees And Opt.Patron.Options.FineEnabled Then
            frmFines.Start(False)
            frmFines.Show()
            Me.Hide()
            frmFines.Show()
        Else
            FrmCheckOut.Start()
            FrmCheckOut.Show()
            Me.Hide()
            FrmCheckOut.Show()
        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        GotoFormCard()
    End Sub

    Public Sub GotoFormCard()
        tmrTimeout.Enabled = False
        Opt.Options.SaveForm(Me)
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
        frmCard.Show()
    End Sub

    Private Sub TmrTimeout_Tick(sender As Object, e As EventArgs) Handles tmrTimeout.Tick
        If TimeElapsed >= PatronTimeout Then
            GotoFormCard()
        End If
        TimeElapsed += tmrTimeout.Interval / 1000
    End Sub

    Private Sub FrmHoldsReady_Load(sender As Object, e As EventArgs) Handles Me.Load
        If FlagFullScreen Then
            If Opt.Options.DisplayMouse = False Then
                System.Windows.Forms.Cursor.Hide()
            End If
            FullScreen(Me)
        End If
    End Sub
End Class
