''' <summary>
''' Popup for nudging a date one day, month or year at a time: each arrow button shifts Value and
''' calls Showit, which copies its parts into the three text boxes and restarts the fade countdown.
''' start places, shows and focuses the form, enables the timer and sets the heading. OK raises
''' Edited with Value converted to a string, while Exit or any released key just hides the form.
''' After FADE_AWAY timer ticks without a reset, opacity drops 0.1 per tick until the form hides.
''' </summary>
Public Class dlgDateChanger

    Public Value As Date
    Public Header As String
    Public Event Edited(ByVal value As String)
    Private _Month As String = "MM"
    Private _Day As String = "DD"
    Private _Year As String = "YYYY"

    Private showtime As Double = 0

    ''' <summary>
    ''' At 0.1 per tick, fading from full opacity takes about ten further ticks.
    ''' </summary>
    Private Const FADE_AWAY = 85

    Sub New()
        InitializeComponent()
    End Sub

    Public Sub start(x As Integer, y As Integer)

        Me.Location = New Point(x, y)
        showtime = 0
        tmrDisappear.Enabled = True
        Opacity = 1
        Show()
        Focus()
        BringToFront()
        ' An empty Header leaves the label's current text.
        If Not Header = "" Then lblHeading.Text = Header

        Showit()

    End Sub


    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        RaiseEvent Edited(Value)
        Me.Hide()

    End Sub

    Public Sub Showit()

        TimerReset()


        txtMonth.Text = Value.Month
        txtDay.Text = Value.Day
        txtYear.Text = Value.Year

    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Hide()
    End Sub

    Private Sub tmrDisappear_Tick(sender As Object, e As EventArgs) Handles tmrDisappear.Tick
        showtime += 1
        If showtime > FADE_AWAY Then
            Opacity -= 0.1
            If Opacity <= 0 Then
                Me.Hide()
            End If
        End If

    End Sub

    Public Sub TimerReset()
        showtime = 0
        Opacity = 1
    End Sub

    Private Sub dlgDateChanger_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp

        Me.Hide()


    End Sub

    Public Function IsDateValid() As Boolean
        Try
            ' Only whether CDate throws matters, and the parsed date is discarded.
            Dim parsed As Date = CDate(txtMonth.Text + "/" + txtDay.Text + "/" + txtYear.Text)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub btnDayUp_Click(sender As Object, e As EventArgs) Handles btnDayUp.Click
        Value = Value.AddDays(1)
        Showit()
    End Sub

    Private Sub btnDayDown_Click(sender As Object, e As EventArgs) Handles btnDayDown.Click
        Value = Value.AddDays(-1)
        Showit()
    End Sub

    Private Sub btnMonthUp_Click(sender As Object, e As EventArgs) Handles btnMonthUp.Click
        ' AddMonths clamps the day, so Jan 31 becomes Feb 28 or 29.
        Value = Value.AddMonths(1)
        Showit()
    End Sub

    Private Sub btnMonthDown_Click(sender As Object, e As EventArgs) Handles btnMonthDown.Click
        Value = Value.AddMonths(-1)
        Showit()
    End Sub


    Private Sub btnYearUp_Click(sender As Object, e As EventArgs) Handles btnYearUp.Click
        Value = value.AddYears(1)
        Showit()
    End Sub



    Private Sub btnYearDown_Click(sender As Object, e As EventArgs) Handles btnYearDown.Click
        value = value.AddYears(-1)
        showit()
    End Sub
End Class
