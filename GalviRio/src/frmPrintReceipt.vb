' Asks the patron after payment whether they want a receipt: paper, e-mail, or both when e-mail is
' offered, chosen by button or by a "Yes"/"No" voice command, with a timeout. Each choice sets
' ReceiptRequested, then goes to the case-opener screen when Opt.CaseOpener.AfterPayment is on and
' the patron needs it, and otherwise back to the card screen. The paper receipt prints only after
' the next screen is shown and this one hidden. Start must run each time before the form is shown,
' to reset the timer and the button layout.
Imports System.Windows.Forms
Partial Public Class frmPrintReceipt
    Dim ReceiptRequested As Boolean = False
    Dim TimeElapsed As Double = 0
    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYesPaper.Click
        ReceiptRequested = True
        Sound(LangID, "050_take")
        If Opt.CaseOpener.AfterPayment Then
            If Patron.CaseOpenerNeeded Then
                GotoFormCaseOpener()
            Else
                GotoFormCard()
            End If
        Else
            GotoFormCard()
        End If

    End Sub
    ''' <summary>
    ''' The e-mail is sent first, then the no-paper path runs, so ReceiptRequested stays False and
    ''' nothing prints.
    ''' </summary>
    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        PrintFeePaidReceipt.EmailReceipt()
        btnNo_Click(sender, e)
    End Sub
    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        ReceiptRequested = False
        If Opt.CaseOpener.AfterPayment Then
            If Patron.CaseOpenerNeeded Then
                GotoFormCaseOpener()
            Else
                Sound(LangID, "051_thankyou")
                GotoFormCard()
            End If
        Else
            Sound(LangID, "051_thankyou")
            GotoFormCard()
        End If
    End Sub
    Sub GotoFormCard()
        tmrTimeout.Enabled = False

        frmCard.Start()
        frmCard.Show()
        Me.Hide()
        If ReceiptRequested Then Call PrintFeePaidReceipt.PrintReceipt()
        Application.DoEvents()
    End Sub
    Sub GotoFormCaseOpener()
        tmrTimeout.Enabled = False

        frmCaseOpener.Start()
        frmCaseOpener.Show()
        Me.Hide()
        If ReceiptRequested Then Call PrintFeePaidReceipt.PrintReceipt()
        Application.DoEvents()
    End Sub
    Public Sub Start()
        TimeElapsed = 0
        tmrTimeout.Enabled = True
        Dim bc As String = Patron.Name
        ' And evaluates both sides, so Patron.Email is read even when the option is not
        ' UserDecides.
        If Opt.Options.ReceiptEmailOption = Opt.Options.ReceiptEmailOptions.UserDecides _
        And Patron.Email <> "" Then
            btnYesPaper.Text = "Paper"
            btnEmail.Visible = True
            btnPaperPlusEmail.Visible = True
        Else
            btnYesPaper.Text = "Yes"
            btnEmail.Visible = False
            btnPaperPlusEmail.Visible = False
        End If
        Sound(LangID, "045_receipt")
    End Sub
    Private Sub frmPrintReceipt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If FlagFullScreen Then
            If Not Opt.Options.DisplayMouse Then Cursor.Hide()
            modGlobals.FullScreen(Me)
        End If
    End Sub
    Private Sub frmPrintReceipt_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Label1.Text = Language.Mess(45)
        ' The translated text replaces "Yes" only in the two-button layout; "Paper" stays when the
        ' e-mail buttons show.
        If Not btnEmail.Visible Then btnYesPaper.Text = Language.Mess(46)
        btnNo.Text = Language.Mess(47)
    End Sub
    Private Sub tmrTimeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimeout.Tick
        ' TimeElapsed is increased only after this check, so each tick tests the time counted
        ' before it. With a 1000 ms interval, the tenth tick sees 9.0 and the eleventh sees 10.0
        ' and times out.
        If TimeElapsed >= 9.9 Then 'then go to card screen
            ReceiptRequested = False
            tmrTimeout.Enabled = False
            GotoFormCard()
        End If
        TimeElapsed += tmrTimeout.Interval / 1000
        Dim s As String = frmVoiceCommand.GetVoiceCommand()
        Select Case s
            Case "Yes"
                btnYesPaper.PerformClick()
            Case "No"
                btnNo.PerformClick()
        End Select
    End Sub
    ''' <summary>
    ''' Sends the e-mail, then follows the paper path, which sets ReceiptRequested so the receipt
    ''' prints as well.
    ''' </summary>
    Private Sub btnPaperPlusEmail_Click(sender As Object, e As EventArgs) Handles btnPaperPlusEmail.Click
        PrintFeePaidReceipt.EmailReceipt()
        btnYes_Click(sender, e)
    End Sub
End Class
