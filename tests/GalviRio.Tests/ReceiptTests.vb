Imports GalviRio.sip.item.item
Imports HIDIOWINCS

''' <summary>
''' The receipt choice after checkout (frmPrintReceipt: paper, e-mail through the SMTP stand-in, both)
''' and the case opener on the simulated Delcom boards: unlock after checkout, the unauthorised-case alert.
''' </summary>
Public Class ReceiptTests
    Implements IDisposable

    Private ReadOnly MailDir As String = Path.Combine(Path.GetTempPath(), "pay-mail-" & Guid.NewGuid().ToString("N"))
    Private Mail As Process

    ''' <summary>A patron with an e-mail address who checked out one item; receipts offered by e-mail too.</summary>
    Private Sub CheckedOutWithEmail()
        Dim port = FreePort()
        Directory.CreateDirectory(MailDir)
        Mail = StartStandIn("SmtpSink", port, MailDir)
        GalviRio.Opt.Options.EmailServer = "127.0.0.1"
        GalviRio.Opt.Options.EmailPort = port
        GalviRio.Opt.Options.EmailUserName = "kiosk@example.org"
        GalviRio.Opt.Options.EmailBcc = "desk@example.org"
        GalviRio.Opt.Options.EmailTestDest = "tech@example.org"
        GalviRio.Opt.Options.ReceiptEmailOption = GalviRio.Opt.Options.ReceiptEmailOptions.UserDecides
        GalviRio.Opt.CaseOpener.AfterPayment = False
        ShowNoScreen()
        GalviRio.modGlobals.Patron.ClearAll()
        GalviRio.modGlobals.Patron.ID = "21000000000001"
        GalviRio.modGlobals.Patron.Email = "ann.reader@example.org"
        currentitemlist.Clear()
        currentitemlist.Add(New Sip2item With {.id = "31000000000002", .title = "Garden Birds of the West", .duedate = "01/05/2027"})
        F.frmPrintReceipt.Start()
        F.frmPrintReceipt.Show()
        Pump(Function() False, 0.5)
    End Sub

    Private Function MailText() As String
        Pump(Function() Directory.GetFiles(MailDir).Length > 0, 10)
        Return String.Join("", Directory.GetFiles(MailDir).Select(Function(m) File.ReadAllText(m)))
    End Function

    Private Shared Function UseBoards(ParamArray roles As UInteger()) As List(Of DelcomHID.Board)
        DelcomHID.Boards.Clear()
        For Each r In roles
            DelcomHID.Boards.Add(New DelcomHID.Board With {.Role = r})
        Next
        F.FrmDelcom.Start()
        Return DelcomHID.Boards
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        StopStandIn(Mail)
        If Directory.Exists(MailDir) Then Directory.Delete(MailDir, True)
        DelcomHID.Boards.Clear()
        F.FrmDelcom = Nothing
        GalviRio.Opt.CaseOpener.AfterPayment = False
    End Sub

    <Fact>
    Public Sub Email_receipt_goes_to_the_patron_and_the_screen_leaves_at_once()
        CheckedOutWithEmail()
        Assert.Equal("Paper", F.frmPrintReceipt.btnYesPaper.Text)
        F.frmPrintReceipt.btnEmail.PerformClick()
        Assert.True(F.frmCard.Visible)
        Assert.False(F.frmPrintReceipt.Visible)
        Dim m = MailText()
        Assert.Contains("To: ann.reader@example.org", m)
        Assert.Contains("desk@example.org", m)
        Assert.Contains("Garden Birds of the West", m)
    End Sub

    <Fact>
    Public Sub Paper_and_email_prints_and_mails()
        CheckedOutWithEmail()
        Dim pdfs = PdfCount()
        F.frmPrintReceipt.btnPaperPlusEmail.PerformClick()
        Assert.True(F.frmCard.Visible)
        Assert.Contains("To: ann.reader@example.org", MailText())
        Assert.True(Pump(Function() PdfCount() > pdfs, 60))
    End Sub

    <Fact>
    Public Sub Case_opener_unlocks_after_checkout_and_locks_again_on_Exit()
        Dim opener = UseBoards(6, 7)(1)
        GalviRio.Opt.CaseOpener.AfterPayment = True
        GalviRio.Opt.Options.ReceiptEmailOption = GalviRio.Opt.Options.ReceiptEmailOptions.No
        ShowNoScreen()
        GalviRio.modGlobals.Patron.ClearAll()
        GalviRio.modGlobals.Patron.CaseOpenerNeeded = True
        F.frmPrintReceipt.Start()
        F.frmPrintReceipt.Show()
        F.frmPrintReceipt.btnNo.PerformClick()
        Assert.True(F.frmCaseOpener.Visible)
        Assert.Equal(1UI, opener.Port1)
        F.frmCaseOpener.btnExit.PerformClick()
        Assert.True(F.frmCard.Visible)
        Assert.Equal(2UI, opener.Port1)
    End Sub

    <Fact>
    Public Sub A_case_put_in_the_opener_while_locked_sounds_the_alert()
        Dim opener = UseBoards(6, 7)(1)
        GalviRio.Opt.CaseOpener.AfterPayment = True
        F.frmCard.Start()
        F.frmCard.Show()
        Pump(Function() False, 1)
        Assert.Empty(Application.OpenForms.OfType(Of GalviRio.frmCaseSecurity)())
        opener.Low0 = 8
        Assert.True(Pump(Function() Application.OpenForms.OfType(Of GalviRio.frmCaseSecurity)().Any(), 30))
        F.frmCaseSecurity.Close()
    End Sub
End Class
