' Shows a timed alert: loading resets the elapsed-time counter, starts tmrTimeout and asks
' Language.Sound for "siren". Each tick adds the timer interval in seconds and shows the time
' left, closing the form once 8 seconds have passed. Button1 closes it with DialogResult.Yes, and
' lbExit_Click closes it with Cancel.
Imports System.Drawing.Printing
Imports System.Net.Mail

Public Class frmCaseSecurity

    Public PatronID As String = ""
    Public PatronName As String = ""
    Public ItemID As String = ""
    Public ItemTitle As Object = ""
    Public Message As Object = ""
    Private Initializing As Boolean = True

    Private Const ScreenTimeOut As Double = 8 ' time out - seconds
    Private TimeElapsed As Double = 0

    Private Sub lbExit_Click(ByVal sender As LangButton, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Init()
    End Sub

    Public Sub Init()
        Initializing = True
        Call TimersInitialize()
        Me.Refresh()

        Language.Sound("", "siren")
        Initializing = False

    End Sub

    Private Sub TimersInitialize()
        ' Reset here so that a second call to the public Init restarts the countdown from the full
        ' 8 seconds.
        TimeElapsed = 0
        tmrTimeout.Enabled = True
    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown


    End Sub

#Region "Security Alert"
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.Yes
        Me.Close()
        Exit Sub
    End Sub

    Private Sub tmrTimeout_Tick(sender As Object, e As EventArgs) Handles tmrTimeout.Tick

        If TimeElapsed >= ScreenTimeOut Then
            tmrTimeout.Enabled = False
            Me.Close()
            Exit Sub
        End If

        ' Rounding to 3 decimals stops repeated fractional sums from drifting. With a 100 ms
        ' interval, each tick adds 0.1 and the label reads :7.9, :7.8 down to :0.0, and the tick
        ' after that closes the form.
        TimeElapsed = Math.Round(TimeElapsed + (tmrTimeout.Interval / 1000), 3)
        lblTimer.Text = ":" + Format(ScreenTimeOut - TimeElapsed, "0.0")

    End Sub
#End Region

End Class
