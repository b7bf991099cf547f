''' <summary>
''' Asks the user to accept a fee within a timeout. The caller sets TheFee and then calls Start,
''' which resets the elapsed time and AcceptAll, shows the fee, starts the timer and plays a spoken
''' prompt. Yes returns DialogResult.Yes with AcceptAll set True; No or the timeout returns Cancel.
''' Each path disables the timer.
''' </summary>
Public Class frmMediaFeeAccept


    Public AcceptAll As Boolean = False
    Public TheFee As Decimal
    Dim TimeElapsed As Double = 0

    Public Sub New()

        InitializeComponent()
        Me.AcceptAll = False

    End Sub

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.AcceptAll = True
        Me.tmrTimeout.Enabled = False
        Me.Close()
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.tmrTimeout.Enabled = False
        Me.Close()

    End Sub

    Public Sub Start()
        Me.TimeElapsed = 0
        ' A fee of 2.5 shows as "$ 2.50".
        Me.lblTheFee.Text = Format(Me.TheFee, "$ 0.00")
        Me.AcceptAll = False
        Me.tmrTimeout.Enabled = True
        Call Sound(LangID, "063_mediafeeack")

    End Sub


    Private Sub frmMediaFeeAccept_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The cursor is hidden only in full-screen mode, and only when the mouse option is off.
        If FlagFullScreen = True Then
            If Opt.Options.DisplayMouse = False Then
                Cursor.Hide()
            End If
            FullScreen(Me)
        End If
    End Sub

    Private Sub frmPrintReceipt_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

    End Sub



Private Sub tmrTimeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimeout.Tick
    ' The check runs before this tick's time is added, so a 1000 ms interval closes on the 26th
    ' tick, about 26 seconds after Start.
    If TimeElapsed >= 25 Then
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
        Me.tmrTimeout.Enabled = False
    End If
    ' Converts the interval from milliseconds to seconds.
    TimeElapsed += Me.tmrTimeout.Interval / 1000
End Sub
End Class
