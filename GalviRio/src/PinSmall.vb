Imports GalviRio.modGlobals
Public Class PinSmall
    Public Event Entered(ByVal a As String)
    Public Event TimeOut()
    Public Event Cancelled()


    ''' <summary>
    ''' Digits typed so far; it is only emptied by clear, including when Cancel is pressed.
    ''' </summary>
    Dim entry As String
    Dim NormColor As Color
    Dim HighLightColor As Color = Color.Beige
    ''' <summary>
    ''' Milliseconds since the last digit press or clear, added up by TmrTimeout so that the timeout
    ''' measures inactivity.
    ''' </summary>
    Dim IdleTime As Double = 0
    Public Sub clear()
        IdleTime = 0
        entry = ""
        showit()
    End Sub
    Private Sub lbl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl0.Click, lbl1.Click, lbl2.Click, lbl3.Click, lbl4.Click, lbl5.Click, lbl6.Click, lbl7.Click, lbl8.Click, lbl9.Click
        IdleTime = 0
        ' The sender is late-bound, so the pressed label's own text is the digit appended.
        entry = entry + sender.text
        sender.backcolor = HighLightColor
        ' The highlight is undone by the highlight timer's first tick.
        TmrButtonHighlight.Start()

        showit()
    End Sub
    Public Sub showit()
        txtEntry.Text = entry
        txtEntry.Select(99, 99)
    End Sub


    Private Sub lblEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEnter.Click, lblEnter2.Click
        RaiseEvent Entered(entry)

    End Sub

    Private Sub PinSmall_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The load-time colour of lbl1 is restored to every key, including Cancel and Enter.
        NormColor = lbl1.BackColor
    End Sub

    Private Sub TmrButtonHighlight_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrButtonHighlight.Tick
        lbl1.BackColor = NormColor
        lbl2.BackColor = NormColor
        lbl3.BackColor = NormColor
        lbl4.BackColor = NormColor
        lbl5.BackColor = NormColor
        lbl6.BackColor = NormColor
        lbl7.BackColor = NormColor
        lbl8.BackColor = NormColor
        lbl9.BackColor = NormColor
        lbl0.BackColor = NormColor
        lblCancel.BackColor = NormColor
        lblEnter.BackColor = NormColor
        TmrButtonHighlight.Stop()
    End Sub

    Private Sub TmrTimeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrTimeout.Tick
        IdleTime += TmrTimeout.Interval
        ' With a 500 ms interval and PatronTimeout 30, TimeOut fires on the 61st tick (30500 >
        ' 30000), then counting restarts.
        If IdleTime > PatronTimeout * 1000 Then
            IdleTime = 0
            RaiseEvent TimeOut()
        End If
    End Sub

    Private Sub lblCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCancel.Click, lblCancel2.Click
        ' The entry is emptied before Cancelled is raised.
        clear()


        RaiseEvent Cancelled()
    End Sub
End Class
