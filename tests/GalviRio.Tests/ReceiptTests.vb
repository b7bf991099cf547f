Imports GalviRio.sip.item.item
Imports HIDIOWINCS

''' <summary>
''' The receipt choice after checkout (frmPrintReceipt: paper, e-mail through the SMTP stand-in, both)
''' and the case opener on the simulated Delcom boards: unlock after checkout, the unauthorised-case alert.
''' </summary>
Public Class ReceiptTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own mail folder, so the SMTP sink's files for one test are never
    ''' read by another, and Dispose deletes the folder afterwards.
    ''' </summary>
    Private ReadOnly MailDir As String = Path.Combine(Path.GetTempPath(), "pay-mail-" & Guid.NewGuid().ToString("N"))
    Private Mail As Process

    ''' <summary>A patron with an e-mail address who checked out one item; receipts offered by e-mail too.</summary>
    Private Sub CheckedOutWithEmail()
        ' The sink is started on a port that is free at that moment, and the kiosk's e-mail
        ' options are pointed at the same port on the loopback address.
        Dim port = FreePort()
        Directory.CreateDirectory(MailDir)
        ' The sink writes each message it receives as a file in MailDir, and MailText reads those
        ' files back.
        Mail = StartStandIn("SmtpSink", port, MailDir)
        GalviRio.Opt.Options.EmailServer = "127.0.0.1"
        GalviRio.Opt.Options.EmailPort = port
        GalviRio.Opt.Options.EmailUserName = "kiosk@example.org"
        GalviRio.Opt.Options.EmailBcc = "desk@example.org"
        GalviRio.Opt.Options.EmailTestDest = "tech@example.org"
        GalviRio.Opt.Options.ReceiptEmailOption = GalviRio.Opt.Options.ReceiptEmailOptions.UserDecides
        ' With AfterPayment off, leaving the receipt screen goes straight back to frmCard, which
        ' is what both e-mail tests assert.
        GalviRio.Opt.CaseOpener.AfterPayment = False
        ShowNoScreen()
        ' ClearAll runs before the ID and address are set, so nothing from an earlier test's
        ' patron is left on the shared Patron.
        GalviRio.modGlobals.Patron.ClearAll()
        GalviRio.modGlobals.Patron.ID = "21000000000001"
        GalviRio.modGlobals.Patron.Email = "ann.reader@example.org"
        ' currentitemlist is shared, so it is cleared first; the mailed receipt then lists only
        ' this one item, whose title a test looks for.
        currentitemlist.Clear()
        currentitemlist.Add(New Sip2item With {.id = "31000000000002", .title = "Garden Birds of the West", .duedate = "01/05/2027"})
        Forms.frmPrintReceipt.Start()
        Forms.frmPrintReceipt.Show()
        ' Pump with a condition that never holds keeps the message loop running for the full half
        ' second, so the screen settles before any button is clicked.
        Pump(Function() False, 0.5)
    End Sub

    Private Function MailText() As String
        ' Pump waits up to 10 s for the first message file. If none arrives, the join below gives
        ' an empty string and the Contains asserts fail.
        Pump(Function() Directory.GetFiles(MailDir).Length > 0, 10)
        ' All files are joined, so an assert passes whichever message holds the text it looks for.
        Return String.Join("", Directory.GetFiles(MailDir).Select(Function(m) File.ReadAllText(m)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The sink is stopped before its folder is deleted, so nothing is still writing into the
        ' folder while it is removed.
        StopStandIn(Mail)
        If Directory.Exists(MailDir) Then Directory.Delete(MailDir, True)
        ' The simulated boards, the cached frmDelcom and AfterPayment are reset here, because the
        ' case-opener tests change all three.
        DelcomHID.Boards.Clear()
        Forms.FrmDelcom = Nothing
        GalviRio.Opt.CaseOpener.AfterPayment = False
    End Sub

    <Fact>
    Public Sub Email_receipt_goes_to_the_patron_and_the_screen_leaves_at_once()
        CheckedOutWithEmail()
        Assert.Equal("Paper", Forms.frmPrintReceipt.btnYesPaper.Text)
        ' No Pump comes between the click and the visibility asserts, so frmCard must be showing
        ' as soon as PerformClick returns. The mail is only waited for afterwards.
        Forms.frmPrintReceipt.btnEmail.PerformClick()
        Assert.True(Forms.frmCard.Visible)
        Assert.False(Forms.frmPrintReceipt.Visible)
        Dim m = MailText()
        Assert.Contains("To: ann.reader@example.org", m)
        ' The Bcc address is only required to appear somewhere in the message text, not on a
        ' particular header line.
        Assert.Contains("desk@example.org", m)
        Assert.Contains("Garden Birds of the West", m)
    End Sub

    <Fact>
    Public Sub Paper_and_email_prints_and_mails()
        CheckedOutWithEmail()
        ' The start time is set one second back, so a PDF written in the same second as the click
        ' still counts for PdfsSince.
        Dim start = Date.Now.AddSeconds(-1)
        Forms.frmPrintReceipt.btnPaperPlusEmail.PerformClick()
        Assert.True(Forms.frmCard.Visible)
        Assert.Contains("To: ann.reader@example.org", MailText())
        Assert.True(Pump(Function() PdfsSince(start) > 0, 60))
    End Sub

    <Fact>
    Public Sub Case_opener_unlocks_after_checkout_and_locks_again_on_Exit()
        ' The element at index 1 of what UseBoards returns is the board whose Port1 and Low0 these
        ' tests read and set.
        Dim opener = HardwareTests.UseBoards(6, 7)(1)
        GalviRio.Opt.CaseOpener.AfterPayment = True
        GalviRio.Opt.Options.ReceiptEmailOption = GalviRio.Opt.Options.ReceiptEmailOptions.No
        ShowNoScreen()
        GalviRio.modGlobals.Patron.ClearAll()
        ' AfterPayment and CaseOpenerNeeded are both set, and the No button then leads to
        ' frmCaseOpener instead of frmCard.
        GalviRio.modGlobals.Patron.CaseOpenerNeeded = True
        Forms.frmPrintReceipt.Start()
        Forms.frmPrintReceipt.Show()
        Forms.frmPrintReceipt.btnNo.PerformClick()
        Assert.True(Forms.frmCaseOpener.Visible)
        ' Port1 is read once after checkout and again after Exit; the change from 1 to 2 is the
        ' unlock and relock the test name describes.
        Assert.Equal(1UI, opener.Port1)
        Forms.frmCaseOpener.btnExit.PerformClick()
        Assert.True(Forms.frmCard.Visible)
        Assert.Equal(2UI, opener.Port1)
    End Sub

    <Fact>
    Public Sub A_case_put_in_the_opener_while_locked_sounds_the_alert()
        Dim opener = HardwareTests.UseBoards(6, 7)(1)
        GalviRio.Opt.CaseOpener.AfterPayment = True
        Forms.frmCard.Start()
        Forms.frmCard.Show()
        ' One second of message pumping lets the card screen poll the boards while they are
        ' untouched, so the first assert proves no alert is raised without input.
        Pump(Function() False, 1)
        Assert.Empty(Application.OpenForms.OfType(Of GalviRio.frmCaseSecurity)())
        ' Only the change to Low0 comes between the two assertions, so it alone must bring up
        ' frmCaseSecurity within 30 s.
        opener.Low0 = 8
        Assert.True(Pump(Function() Application.OpenForms.OfType(Of GalviRio.frmCaseSecurity)().Any(), 30))
        Forms.frmCaseSecurity.Close()
    End Sub
End Class
