''' <summary>
''' A popup offers seven preset values, "15" to "120". All seven buttons share one handler, which
''' maps the clicked button to its string, stores it in Value, raises Selected and hides the form.
''' start shows the form and arms the same fade as the field popup. Exit hides without raising
''' Selected.
''' </summary>
Public Class dlgTimerSetting

    Public Value As String = "45"

    Public Event Selected(ByVal value As String)

    Private showtime As Double = 0

    Const FADE_AWAY As Integer = 35

    Sub New()
        InitializeComponent()
    End Sub

    Public Sub start(ByVal x As Integer, ByVal y As Integer)
        Me.Location = New Point(x, y)
        showtime = 0
        tmrDisappear.Enabled = True
        Me.Opacity = 1
        Me.Show()
        Me.Focus()
        Me.BringToFront()

    End Sub

    ''' <summary>
    ''' Buttons are matched by reference to sender, so adding a preset needs both a Handles entry
    ''' and a branch here.
    ''' </summary>
    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFifteen.Click, btnThirty.Click, btnFortyFive.Click, btnSixty.Click, btnSeventyFive.Click, btnNinety.Click, btnOneTwenty.Click
        If sender Is btnFifteen Then
            Value = "15"
        ElseIf sender Is btnThirty Then
            Value = "30"
        ElseIf sender Is btnFortyFive Then
            Value = "45"
        ElseIf sender Is btnSixty Then
            Value = "60"
        ElseIf sender Is btnSeventyFive Then
            Value = "75"
        ElseIf sender Is btnNinety Then
            Value = "90"
        ElseIf sender Is btnOneTwenty Then
            Value = "120"
        Else
            ' If sender matches none of the buttons, the handler returns without raising Selected
            ' or hiding.
            Exit Sub
        End If
        RaiseEvent Selected(Value)

        Me.Hide()


    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Hide()


    End Sub

    Private Sub tmrDisappear_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDisappear.Tick
        showtime += 1

        ' For example, ticks 1 to 35 change nothing. Tick 36 sets opacity to 0.9, and about ten
        ' more ticks take it to zero, which hides the form.
        If showtime > FADE_AWAY Then
            Me.Opacity -= 0.1
            If Me.Opacity <= 0 Then
                Me.Hide()
            End If
        End If
    End Sub
End Class
