''' <summary>
''' An on-screen keypad that builds a text entry from label presses and reports it to its host
''' through the Entered, Cancelled and TimeOut events. Each key or backspace press edits the shared
''' entry string, tints the pressed label and starts a one-shot highlight timer, then calls showit
''' to mirror entry into txtEntry. A separate timeout timer accumulates idle milliseconds until the
''' limit is passed. Init seeds the entry and clear empties it, and both reset the idle count.
''' </summary>
Public Class PinSmallv2

    Public Event Entered(ByVal a As String)
    Public Event TimeOut()
    Public Event Cancelled()

    Dim entry As String
    Dim NormColor As Color
    Dim HighLightColor As Color = Color.Beige
    Dim IdleTime As Double = 0

    Public Sub clear()
        IdleTime = 0
        entry = ""
        showit()
    End Sub

    Public Sub Init(ByVal a As String)
        IdleTime = 0
        entry = a
        showit()
    End Sub

    Private Sub lbl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_8.Click, lbl_9.Click, lbl_4.Click, lbl_5.Click, lbl_6.Click, lbl_1.Click, lbl_2.Click, lbl_3.Click, lbl_0.Click, lbl_Decimal.Click, lbl_AZ.Click, lbl_7.Click
        ' Appends the pressed label's own caption, so each key's text decides what it adds, e.g.
        ' "12" plus "3" gives "123".
        entry = entry + sender.text
        sender.backcolor = HighLightColor
        TmrButtonHighlight.Start()
        showit()
    End Sub

    Private Sub lbl1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_8.DoubleClick, lbl_9.DoubleClick, lbl_4.DoubleClick, lbl_5.DoubleClick, lbl_6.DoubleClick, lbl_1.DoubleClick, lbl_2.DoubleClick, lbl_3.DoubleClick, lbl_0.DoubleClick, lbl_Decimal.DoubleClick, lbl_AZ.DoubleClick, lbl_7.DoubleClick
        ' A quick second tap arrives as DoubleClick instead of Click, so this repeats the append
        ' to keep rapid presses from being lost.
        entry = entry + sender.text
        sender.backcolor = HighLightColor
        TmrButtonHighlight.Start()
        showit()
    End Sub

    Private Sub lbl_BkSpc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_BkSpc.Click
        ' Drops the last character, e.g. Mid("123", 1, 2) is "12". An empty entry is left as is.
        If Len(entry) >= 1 Then entry = Mid(entry, 1, Len(entry) - 1)
        sender.backcolor = HighLightColor
        TmrButtonHighlight.Start()
        showit()
    End Sub

    Private Sub lbl_BkSpc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_BkSpc.DoubleClick
        If Len(entry) >= 1 Then entry = Mid(entry, 1, Len(entry) - 1)
        sender.backcolor = HighLightColor
        TmrButtonHighlight.Start()
        showit()

    End Sub

    Sub showit()
        txtEntry.Text = entry
        ' The start index is clamped to the text length, which puts the caret at the end.
        txtEntry.Select(99, 99)
    End Sub

    Private Sub lblEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEnter.Click, lblEnter2.Click
        RaiseEvent Entered(entry)
    End Sub

    Private Sub PinSmall_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every label is restored to this one captured colour.
        NormColor = lbl_7.BackColor
    End Sub

    ''' <summary>
    ''' One tick restores every label and stops the timer, so a highlight lasts a single interval.
    ''' </summary>
    Private Sub TmrButtonHighlight_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmrButtonHighlight.Tick
        lbl_7.BackColor = NormColor
        lbl_8.BackColor = NormColor
        lbl_9.BackColor = NormColor

        lbl_BkSpc.BackColor = NormColor

        lbl_4.BackColor = NormColor
        lbl_5.BackColor = NormColor
        lbl_6.BackColor = NormColor

        lbl_1.BackColor = NormColor
        lbl_2.BackColor = NormColor
        lbl_3.BackColor = NormColor

        lbl_AZ.BackColor = NormColor
        lbl_0.BackColor = NormColor
        lbl_Decimal.BackColor = NormColor
        TmrButtonHighlight.Stop()
    End Sub

    Private Sub TmrTimeout_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmrTimeout.Tick
        IdleTime += TmrTimeout.Interval
        ' With Interval 1000 and PatronTimeout 30, tick 30 reaches 30000, which is not greater
        ' than 30000, so TimeOut fires on tick 31.
        If IdleTime > PatronTimeout * 1000 Then
            IdleTime = 0
            RaiseEvent TimeOut()
        End If
    End Sub

    Private Sub lblCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCancel.Click, lblCancel2.Click
        ' Clears the entry before raising Cancelled, so handlers see an empty entry.
        clear()
        RaiseEvent Cancelled()
    End Sub

End Class
