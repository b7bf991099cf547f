''' <summary>
''' A small popup lets the user choose one of three field names, "I-Type", "Title" or "MediaType",
''' stores the choice in Value, raises Selected with it and hides. Callers place and show it with
''' start, which resets the idle count, restores full opacity and enables tmrDisappear. Each tick
''' counts up. Once the count passes FADE_AWAY, each tick lowers opacity by 0.1 until it reaches
''' zero and the form hides. Exit hides without raising Selected, so Value keeps the previous
''' choice.
''' </summary>
Public Class dlgMediaFeeField

    Public Value As String = "I-Type"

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

    Private Sub btnItype_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItype.Click
        Value = "I-Type"
        RaiseEvent Selected(Value)

        Me.Hide()

    End Sub

    Private Sub btnTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTitle.Click
        Value = "Title"
        RaiseEvent Selected(Value)

        Me.Hide()

    End Sub

    Private Sub btnMediaType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMediaType.Click
        Value = "MediaType"
        RaiseEvent Selected(Value)


        Me.Hide()

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Hide()

    End Sub

    Private Sub tmrDisappear_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDisappear.Tick
        showtime += 1

        If showtime > FADE_AWAY Then
            Me.Opacity -= 0.1
            If Me.Opacity <= 0 Then
                Me.Hide()
            End If
        End If
    End Sub

End Class
