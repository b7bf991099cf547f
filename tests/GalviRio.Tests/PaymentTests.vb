Imports System.Net
Imports System.Net.Sockets
Imports GalviRio.sip.item.item

''' <summary>What the payment, donation and receipt tests share: the library and a card read.</summary>
Friend Module PayTestHost
    ''' <summary>The SIP2/PatronIO stand-in with its own data, the kiosk linked to it and every payment option off.</summary>
    Friend Function StartLibrary(Optional ByRef patronIoPort As Integer = 0) As Process
        ' Both ports are fresh; the PatronIO port goes back through the ByRef argument for tests
        ' that point the web-service URL at it.
        patronIoPort = FreePort()
        Dim server = StartServer(FreePort(), patronIoPort)
        ' The hello's reply is not taken for the patron's.
        Forms.frmNet.SIPreplyReady = False
        ' Screens left open by earlier tests are hidden, so the waits below see only this test's
        ' screens.
        ShowNoScreen()
        Return server
    End Function

    ''' <summary>Hides the screens a previous test left open.</summary>
    Friend Sub ShowNoScreen()
        ' The open forms are copied to a list first, so a form opened or closed during Hide cannot
        ' change the collection while it is being enumerated.
        For Each s In Application.OpenForms.Cast(Of Form)().ToList()
            s.Hide()
        Next
    End Sub

    ''' <summary>A card read on the card screen, as the scanner hands it to frmNet.</summary>
    Friend Sub CardRead(barcode As String)
        ' The card screen is started and shown before the barcode goes in, so frmNet handles it as
        ' a card read on that screen.
        Forms.frmCard.Start()
        Forms.frmCard.Show()
        Forms.frmNet.InsertBarcode(barcode)
    End Sub

    Friend Function ReceiptHas(title As String) As Boolean
        ' Receipt lines are the items in currentitemlist, matched here by title.
        Return currentitemlist.Any(Function(i) i.title = title)
    End Function
End Module

''' <summary>
''' Paying fines (FrmPayCash with FrmTestCard's test payments, SIP2 37 or the PatronIO web service),
''' the minimum payment, donations by card, media-fee prices and the card swiper.
''' </summary>
Public Class PaymentTests

    <Fact>
    Public Sub Foney_payment_pays_the_fees_in_full_and_the_server_clears_them()
        Dim server = StartLibrary()
        Try
            ' One second back, so a PDF written in the same second as the start still counts.
            Dim start = Date.Now.AddSeconds(-1)
            CardRead("21000000000003")
            Assert.True(Pump(Function() Forms.frmFines.Visible, 45))
            Forms.frmFines.btnPay.PerformClick()
            Forms.FrmTestCard.Show()
            ' The test card's Foney button pays the whole fee amount.
            Forms.FrmTestCard.btnFoneyPayment.PerformClick()
            Assert.True(Pump(Function() Forms.FrmCheckOut.Visible, 45))
            Assert.True(Pump(Function() PdfsSince(start) > 0, 60))
            ' A second card read fetches the fees from the server again, and the server must now
            ' report none.
            Forms.FrmCheckOut.GotoFormCard()
            CardRead("21000000000003")
            Assert.True(Pump(Function() Forms.FrmCheckOut.Visible, 45))
            Assert.Equal(0D, GalviRio.modGlobals.Patron.FeeAmount)
        Finally
            Leave()
            Forms.FrmTestCard.Hide()
            StopStandIn(server)
        End Try
    End Sub

    <Fact>
    Public Sub Partial_payment_then_Exit_pays_that_amount_and_returns_to_the_card_screen()
        Dim server = StartLibrary()
        Try
            CardRead("21000000000003")
            Assert.True(Pump(Function() Forms.frmFines.Visible, 45))
            Forms.frmFines.btnPay.PerformClick()
            Forms.FrmTestCard.Show()
            Forms.FrmTestCard.btnPartialPayment.PerformClick()
            ' The partial payment deposits 1.00 and Exit pays that amount, so the next read shows
            ' 12.50 - 1.00 = 11.50.
            Assert.True(Pump(Function() Forms.FrmPayCash.txtDeposited.Text = "$ 1.00", 30))
            Forms.FrmPayCash.btnExit.PerformClick()
            Assert.True(Pump(Function() Forms.frmCard.Visible, 45))
            CardRead("21000000000003")
            Assert.True(Pump(Function() Forms.frmFines.Visible, 45))
            Assert.Equal(11.5D, GalviRio.modGlobals.Patron.FeeAmount)
        Finally
            Leave()
            Forms.FrmTestCard.Hide()
            StopStandIn(server)
        End Try
    End Sub

    <Fact>
    Public Sub Fee_paid_reply_96_is_not_applied_and_the_receipt_says_so()
        ' A circulation server that answers every request with 96 (resend).
        Dim reply = "96"
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint when the
        ' options are set.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        ' Serves one connection on a background thread: bytes are read one at a time, each
        ' carriage return (13) ends a request and is answered with 96 and a carriage return, and
        ' errors from a closed socket or a stopped listener are ignored.
        Dim t As New Threading.Thread(
            Sub()
                Try
                    Using c = listener.AcceptTcpClient(), s = c.GetStream()
                        Dim b(0) As Byte, answer = Text.Encoding.ASCII.GetBytes(reply & vbCr)
                        While s.Read(b, 0, 1) = 1
                            If b(0) = 13 Then s.Write(answer, 0, answer.Length)
                        End While
                    End Using
                Catch ex As Exception
                End Try
            End Sub) With {.IsBackground = True}
        t.Start()
        Try
            ' The SIP2 link is pointed at the local listener and restarted, with media fees off.
            GalviRio.Opt.Options.IPaddress = "127.0.0.1"
            GalviRio.Opt.Options.Port = CType(listener.LocalEndpoint, IPEndPoint).Port
            GalviRio.Opt.Options.ILS = GalviRio.Opt.Options.ILStypes.SIP2
            GalviRio.Opt.MediaFees.Enabled = False
            Forms.FrmNetSip2.Start(False)
            ShowNoScreen()
            currentitemlist.Clear()
            Forms.FrmPayCash.Start(5D, 0D)
            ' With these flags set, the test waits for FrmPayCash to finish on its own and go back
            ' to the card screen.
            Forms.FrmPayCash.flagCameFromCheckout = True
            Forms.FrmPayCash.TestPayment = True
            Assert.True(Pump(Function() Forms.frmCard.Visible AndAlso Not Forms.FrmPayCash.Visible, 45))
            Assert.False(ReceiptHas("Applied to account"))
            Assert.True(ReceiptHas("ERROR PATRON FINE PAYMENT"))
        Finally
            ' Stopping the listener also ends AcceptTcpClient if no client ever connected; the
            ' thread swallows that exception.
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub Sierra_pays_through_the_PatronIO_web_service()
        Dim patronIo As Integer
        Dim server = StartLibrary(patronIo)
        Try
            ' The web-service URL is pointed at this server's PatronIO port before the ILS type is
            ' switched.
            GalviRio.My.MySettings.Default("GalviRio_com_iii_escon_PatronIOService") = "http://127.0.0.1:" & patronIo & "/iii/patronio/services/PatronIO"
            GalviRio.Opt.Options.ILS = GalviRio.Opt.Options.ILStypes.Sierra
            CardRead("21000000000003")
            Assert.True(Pump(Function() Forms.frmFines.Visible, 45))
            Forms.frmFines.btnPay.PerformClick()
            ' The test partial payment deposits 2.50, and Exit leaves 12.50 - 2.50 = 10.00,
            ' applied through the web service.
            Forms.FrmPayCash.TestPartialPayment = True
            Forms.FrmPayCash.TestPartialPaymentAmount = 2.5D
            Assert.True(Pump(Function() Forms.FrmPayCash.txtDeposited.Text = "$ 2.50", 30))
            Forms.FrmPayCash.btnExit.PerformClick()
            Assert.True(Pump(Function() Forms.frmCard.Visible, 45))
            Assert.True(ReceiptHas("Applied to account"))
            CardRead("21000000000003")
            Assert.True(Pump(Function() Forms.frmFines.Visible, 45))
            Assert.Equal(10D, GalviRio.modGlobals.Patron.FeeAmount)
        Finally
            Leave()
            StopStandIn(server)
        End Try
    End Sub

    <Fact>
    Public Sub Patron_type_lookup_finds_staff_and_survives_an_unknown_patron()
        Dim patronIo As Integer
        Dim server = StartLibrary(patronIo)
        Try
            GalviRio.My.MySettings.Default("GalviRio_com_iii_escon_PatronIOService") = "http://127.0.0.1:" & patronIo & "/iii/patronio/services/PatronIO"
            ' Dropping the default instance makes Start run on a fresh frmInnovative, with no
            ' patron type left over from another test.
            Forms.frmInnovative = Nothing
            Forms.frmInnovative.Start(False)
            Forms.frmInnovative.LookupPatronType("21000000000006")
            Assert.True(Pump(Function() Forms.frmInnovative.Patrontype = "staff", 30))
            Forms.frmInnovative.LookupPatronType("29999999999999")
            ' For an unknown patron the lookup still finishes, as the status shows, and leaves the
            ' patron type empty.
            Assert.True(Pump(Function() Forms.frmInnovative.lblStatus.Text.StartsWith("done"), 30))
            Assert.Equal("", Forms.frmInnovative.Patrontype)
        Finally
            Forms.frmInnovative = Nothing
            StopStandIn(server)
        End Try
    End Sub

    <Fact>
    Public Sub Exit_below_the_minimum_asks_first_then_leaves_only_on_Exit_Anyway()
        GalviRio.Opt.MediaFees.Enabled = True
        ShowNoScreen()
        currentitemlist.Clear()
        ' One 2.00 media-fee item is on the receipt list, and FrmPayCash is started with 0 and 2.
        currentitemlist.Add(New Sip2item With {.id = "31000000000004", .title = "Night Train", .price = "2.00"})
        Forms.FrmPayCash.Start(0D, 2D)
        Dim answer As String = ""
        ' The timer polls every 200 ms on the UI thread, which keeps running inside the
        ' minimum-payment dialog's modal loop, and presses the button named by answer; answer is
        ' set before each Exit click.
        Dim clicker As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler clicker.Tick, Sub()
                                     Dim d = Application.OpenForms.OfType(Of GalviRio.frmMinimumPayment)().FirstOrDefault()
                                     If d Is Nothing Then Return
                                     If answer = "Return" Then d.btnReturn.PerformClick() Else d.Button1.PerformClick()
                                 End Sub
        Try
            answer = "Return"
            Forms.FrmPayCash.btnExit.PerformClick()
            ' Return keeps the payment screen up with its timeout timer running.
            Assert.True(Forms.FrmPayCash.Visible)
            Assert.True(Forms.FrmPayCash.tmrTimeout.Enabled)
            answer = "Exit Anyway"
            Forms.FrmPayCash.btnExit.PerformClick()
            Assert.True(Pump(Function() Forms.frmCard.Visible AndAlso Not Forms.FrmPayCash.Visible, 30))
        Finally
            ' Disposed so it cannot click dialogs in later tests.
            clicker.Dispose()
            GalviRio.Opt.MediaFees.Enabled = False
        End Try
    End Sub

    ''' <summary>A declined sale fails; an approved one shows the pinpad's receipt. Both end on the card screen.</summary>
    <Theory>
    <InlineData(False, "Failed")>
    <InlineData(True, "Good")>
    Public Sub Card_donation_by_the_pinpad_ends_on_the_card_screen(approved As Boolean, status As String)
        GalviRio.Opt.Payment.CoinEnabled = True
        GalviRio.Opt.Payment.CreditCardEnabled = True
        ' ApproveSales decides whether the pinpad library approves the sale.
        DSIEMVXLib.DsiEMVX.ApproveSales = approved
        ShowNoScreen()
        Dim receiptShown = False
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' The receipt box is found by its title and closed, and the flag
                               ' records that it appeared.
                               Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Text = "Receipt")
                               If box Is Nothing Then Return
                               receiptShown = True
                               box.Close()
                           End Sub
        t.Start()
        Try
            Forms.frmCard.Start()
            Forms.frmCard.Show()
            Forms.frmCard.GotoFrmDonation()
            Forms.frmPayDonateMethod.btnPayByCard.PerformClick()
            ' A one-cent amount starts the pinpad sale.
            Forms.frmPayDonateCardAmount.btnOneCent.PerformClick()
            Assert.True(Forms.frmPayDonateCardPinpad.Visible)
            Assert.True(Pump(Function() Forms.frmCard.Visible AndAlso Not Forms.frmPayDonateCardPinpad.Visible, 30))
            Assert.Equal(status, Forms.frmTechNetepay.lblStatus.Text)
            Assert.Equal(approved, receiptShown)
        Finally
            t.Stop()
            DSIEMVXLib.DsiEMVX.ApproveSales = False
            GalviRio.Opt.Payment.CoinEnabled = False
            GalviRio.Opt.Payment.CreditCardEnabled = False
        End Try
    End Sub

    <Fact>
    Public Sub Media_fee_is_the_first_matching_rule_and_is_waived_for_staff_and_renewals()
        GalviRio.Opt.Options.ILS = GalviRio.Opt.Options.ILStypes.SIP2
        GalviRio.Opt.MediaFees.Enabled = True
        GalviRio.Opt.MediaFees.Fees.Clear()
        GalviRio.Opt.MediaFees.Fees.Add(New GalviRio.Opt.MediaFees.MediaFee With {.Lookin = "TITLE", .Find = "Other", .Price = "9.00"})
        ' Rules are checked in list order: the title rule does not match and the I-TYPE rule does,
        ' so the media-type rule, which would also match CK006, is never reached and the price is
        ' 1.50.
        GalviRio.Opt.MediaFees.Fees.Add(New GalviRio.Opt.MediaFees.MediaFee With {.Lookin = "I-TYPE", .Find = "dvd ", .Price = "1.50"})
        GalviRio.Opt.MediaFees.Fees.Add(New GalviRio.Opt.MediaFees.MediaFee With {.Lookin = "MEDIATYPE", .Find = "006", .Price = "3.00"})
        Dim reply = "121NNY20261215    120000AOMain|AA21000000000001|AB31000000000004|AJNight Train|AH20261222|CK006|CHLoancode=DVD~|"
        Try
            ' No patron and no patron type are set, so nothing waives the fee.
            GalviRio.modGlobals.Patron.ClearAll()
            Forms.frmInnovative.Patrontype = ""
            Dim item As New Sip2item
            item.Loadfromcheckout(reply)
            Assert.Equal("1.50", item.price)
            ' Pricing the item also flags that the patron needs the case opener.
            Assert.True(GalviRio.modGlobals.Patron.CaseOpenerNeeded)
            ' The same reply with a Renewed field is priced NC.
            item.Loadfromcheckout(reply & "AFRenewed|")
            Assert.Equal("NC", item.price)
            GalviRio.Opt.Options.ILS = GalviRio.Opt.Options.ILStypes.Sierra
            ' Under the other ILS type an item-info reply with a due date comes first, and the
            ' next checkout is still priced 1.50.
            item.LoadfromItemInfo("1803000120261215    052000AH2026-12-22|AB31000000000009|AJOn loan elsewhere|AQMedia|")
            item.Loadfromcheckout(reply)
            Assert.Equal("1.50", item.price)
            ' A staff patron type waives the fee.
            Forms.frmInnovative.Patrontype = "staff"
            item.Loadfromcheckout(reply)
            Assert.Equal("NC", item.price)
            GalviRio.Opt.MediaFees.Enabled = False
            ' With media fees off, the price is left empty rather than NC.
            item.Loadfromcheckout(reply)
            Assert.Equal("", item.price)
        Finally
            Forms.frmInnovative.Patrontype = ""
            GalviRio.Opt.MediaFees.Enabled = False
            GalviRio.Opt.MediaFees.Fees.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub Magstripe_swipe_gives_number_name_and_expiry()
        ' Both tracks carry next year's two-digit year followed by month 12, so the card has not
        ' expired.
        Dim track1 = "%B4111111111111111^DOE/JOHN^" & Format(Now.AddYears(1), "yy") & "12101?"
        Dim track2 = ";4111111111111111=" & Format(Now.AddYears(1), "yy") & "12101?"
        ' The report is 338 bytes: the track lengths go in bytes 4 and 5, track 1 starts at byte 8
        ' and track 2 at byte 118.
        Dim report(337) As Byte
        report(4) = CByte(track1.Length)
        report(5) = CByte(track2.Length)
        Text.Encoding.ASCII.GetBytes(track1).CopyTo(report, 8)
        Text.Encoding.ASCII.GetBytes(track2).CopyTo(report, 118)
        Dim m = Forms.frmCreditCardMagtek
        m.Start(False)
        ' Cleared so the wait below ends only on this report.
        m._Dataready = False
        ' The report is fed to the registered HID port with product ID 2, as the swiper would send
        ' it.
        UsbLibrary.UsbHidPort.Registered.First(Function(u) u.ProductId = 2).FeedReport(report)
        Assert.True(Pump(Function() m._Dataready, 30))
        Assert.Equal("4111111111111111", m._CardNumber)
        Assert.Equal("**** **** **** 1111", m._CardNumberMasked)
        Assert.Equal("JOHN", m._FirstName)
        Assert.Equal("DOE", m._LastName)
        Assert.Equal("12", m._ExpMonth)
        Assert.False(m._Expired)
        ' A card stays good through its expiry month.
        Assert.False(m.TestExpired(Format(Now, "yy"), Format(Now, "MM")))
        ' Last month's expiry has passed.
        Assert.True(m.TestExpired(Format(Now.AddMonths(-1), "yy"), Format(Now.AddMonths(-1), "MM")))
    End Sub
End Class
