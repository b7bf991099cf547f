Imports System.Reflection
Imports GalviRio.Opt
Imports PatronOptions = GalviRio.Opt.Patron.Options

''' <summary>
''' What the patron-flow tests share: the card screen linked to the SIP2 stand-in, leaving the
''' screens and a card scanned.
''' </summary>
Friend Module Kiosk
    ''' <summary>
    ''' Starts the stand-in and the card screen linked to it (FrmNetSip2, frmNet's hello), as
    ''' frmNet.Start does; a link left by an earlier test is reset to the new server (StartServer).
    ''' </summary>
    Function StartCardScreen() As Process
        Leave()
        Dim server = StartServer(FreePort())
        Forms.frmCard.Start()
        Pump(Function() False, 1)
        Return server
    End Function

    ''' <summary>Back to the card screen the way each screen leaves, so no screen ticks on.</summary>
    Sub Leave()
        If Forms.frmFines.Visible Then Forms.frmFines.btnExit.PerformClick()
        If Forms.frmPrintReceipt.Visible Then Forms.frmPrintReceipt.btnNo.PerformClick()
        If Forms.frmHoldsReady.Visible Then Forms.frmHoldsReady.GotoFormCard()
        If Forms.FrmCheckOut.Visible Then Forms.FrmCheckOut.GotoFormCard()
    End Sub

    ''' <summary>Logs a patron in by the scanner (frmNet's ring, as the serial port or FrmTestCard fill it).</summary>
    Function ScanCard(card As String, screen As Form) As Boolean
        Forms.frmNet.InsertBarcode(card)
        Return Pump(Function() screen.Visible)
    End Function
End Module

''' <summary>
''' The card screen (frmCard): a card by scanner, keypad tile or keyboard, PIN, the SIP2 63/64 and
''' where the reply sends the patron; and the rules beneath (barcode ring, prefixes).
''' </summary>
Public Class CardTests

    <Fact>
    Public Sub Scanned_card_and_keypad_PIN_reach_checkout()
        Dim server = StartCardScreen()
        Try
            PatronOptions.PasswordRequired = True
            Dim pad = Forms.frmKeyPad.PinSmall1
            WhenShown(Forms.frmKeyPad, pad.lbl1, pad.lbl2, pad.lbl3, pad.lbl4, pad.lblEnter)
            Assert.True(ScanCard("21000000000001", Forms.FrmCheckOut))
            Assert.Equal("1234", GalviRio.modGlobals.Patron.PIN)
            Assert.Contains("Ann", Forms.FrmCheckOut.lblPrompt.Text)
        Finally
            Leave()
            StopStandIn(server)
        End Try
    End Sub

    <Fact>
    Public Sub Card_on_the_number_keypad_and_keyboard_PIN_reach_checkout()
        Dim server = StartCardScreen()
        Try
            PatronOptions.PasswordRequired = True
            PatronOptions.PasswordType = PatronOptions.PasswordTypes.Alpha
            Dim big = Forms.frmKeyPadBig.PinSmallv21
            Dim digits = "21000000000001".Select(Function(c) CType(big.Controls.Find("lbl_" & c, True)(0), Control)).ToList()
            digits.Add(big.lblEnter)
            WhenShown(Forms.frmKeyPadBig, digits.ToArray())
            Dim kb = Forms.frmKeyboard
            WhenShown(kb, kb.tb_1, kb.tb_2, kb.tb_3, kb.tb_4, kb.tb_enter)
            Tap(Forms.frmCard.cmdCardEntry.lblBig)
            Assert.True(Pump(Function() Forms.FrmCheckOut.Visible))
            Assert.Equal("1234", GalviRio.modGlobals.Patron.PIN)
            ' All keys, Enter and Cancel in the right column too, lie within the number keypad.
            Assert.True(big.TableLayoutPanel1.Right <= big.ClientSize.Width)
        Finally
            Leave()
            StopStandIn(server)
        End Try
    End Sub

    <Fact>
    Public Sub Holds_ready_show_frmHoldsReady_whose_Continue_goes_to_checkout()
        Dim server = StartCardScreen()
        Try
            Assert.True(ScanCard("21000000000002", Forms.frmHoldsReady))
            Assert.Equal(GalviRio.Language.Mess(55), Forms.frmHoldsReady.lblHolds.Text)
            Forms.frmHoldsReady.btnContinue.PerformClick()
            Assert.True(Forms.FrmCheckOut.Visible)
            Assert.False(Forms.frmHoldsReady.Visible)
        Finally
            Leave()
            StopStandIn(server)
        End Try
    End Sub

    <Fact>
    Public Sub Fees_show_frmFines_with_the_total_and_Continue_within_the_limit_goes_to_checkout()
        Dim server = StartCardScreen()
        Try
            Assert.True(ScanCard("21000000000003", Forms.frmFines))
            Assert.Equal("$12.50", Forms.frmFines.txtTotal.Text)
            Assert.True(Forms.frmFines.btnPay.Visible)
            Forms.frmFines.btnContinue.PerformClick()
            Assert.True(Forms.FrmCheckOut.Visible)
        Finally
            Leave()
            StopStandIn(server)
        End Try
    End Sub

    ''' <summary>frmFines.Start: Continue only when fines are allowed up to the limit, else "please see".</summary>
    <Fact>
    Public Sub Fines_Continue_is_offered_only_up_to_the_fine_limit()
        Settings(0)
        GalviRio.modGlobals.Patron.FeeAmount = 12.5D
        PatronOptions.FineLimit = 10
        Forms.frmFines.Start(False)
        Forms.frmFines.Show()
        Assert.False(Forms.frmFines.btnContinue.Visible)
        Assert.True(Forms.frmFines.lblPleaseSee.Visible)
        PatronOptions.FineLimit = 12.5
        Forms.frmFines.Start(False)
        Assert.True(Forms.frmFines.btnContinue.Visible)
        PatronOptions.FineAllowed = PatronOptions.FineAllowedTypes.None
        Forms.frmFines.Start(False)
        Assert.False(Forms.frmFines.btnContinue.Visible)
        Leave()
    End Sub

    <Fact>
    Public Sub Blocked_patron_is_refused_on_the_card_screen()
        Dim server = StartCardScreen()
        Try
            Forms.frmNet.InsertBarcode("21000000000005")
            Assert.True(Pump(Function() Forms.frmCard.lblPrompt.Text.Contains("may not borrow")))
            Assert.Equal(GalviRio.frmCard.States.c01_ScanCard, Forms.frmCard.MyState)
            Assert.False(Forms.FrmCheckOut.Visible)
        Finally
            Leave()
            StopStandIn(server)
        End Try
    End Sub

    ''' <summary>Offline set to "tell the patron": no reply gives the network error, no offline checkout.</summary>
    <Fact>
    Public Sub No_reply_tells_the_patron_when_offline_is_set_to_inform()
        Dim server = StartCardScreen()
        StopStandIn(server)
        Options.OfflineCable = True
        Forms.frmNet.InsertBarcode("21000000000001")
        Assert.True(Pump(Function() Forms.frmCard.lblPrompt.Text.Contains(GalviRio.Language.Mess(10)), 30))
        Assert.False(Forms.FrmCheckOut.Visible)
        Assert.False(Forms.FrmOffline.OfflineInProgress)
    End Sub

    ''' <summary>The keyboard wedge types into frmCard; while offline the typed number must survive TmrBlink.</summary>
    <Fact>
    Public Sub Card_typed_on_the_keyboard_is_kept_while_offline()
        Settings(0)
        Leave()
        Forms.frmCard.Start()
        Forms.frmCard.MyState = GalviRio.frmCard.States.c07_Inactive
        Forms.FrmOffline.Offline = True
        Dim press = GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic)
        For Each c In "21000000000001" & vbCr
            press.Invoke(Forms.frmCard, {New KeyPressEventArgs(c)})
            Pump(Function() False, 0.15)
        Next
        Assert.Equal("21000000000001", Forms.frmNet.BarCodeRead())
        Forms.frmCard.Start()
    End Sub

    ''' <summary>frmNet's ring: too short for MinLength, and a repeat within 10 s, never reach a screen.</summary>
    <Fact>
    Public Sub Barcode_ring_drops_short_codes_and_repeats_within_10_seconds()
        Settings(0)
        Dim net = Forms.frmNet
        net.BarcodeClearBuffer()
        net.InsertBarcode("123456789")
        Assert.Equal("", net.BarCodeRead())
        net.InsertBarcode("31000000000001")
        net.InsertBarcode("31000000000001")
        Assert.Equal("31000000000001", net.BarCodeRead())
        Assert.Equal("", net.BarCodeRead())
        Assert.True(net.BarcodeDupe)
        net.BarcodeAllowDupe(10)
        net.InsertBarcode("31000000000001")
        Assert.Equal("31000000000001", net.BarCodeRead())
    End Sub

    ''' <summary>GotCardID's checks: wrong prefix (when validation is on) and 1207 cards send no 63.</summary>
    <Fact>
    Public Sub Card_with_a_wrong_prefix_is_turned_away_before_any_request()
        Settings(0)
        Leave()
        Forms.frmCard.Start()
        Barcode.PatronIDvalidationEnable = True
        Barcode.PatronIDprefix = "2"
        Barcode.PatronIDshowerr = True
        For Each card In {"31000000000001", "1207000000001"}
            Dim prompt = Forms.frmCard.lblPrompt.Text
            Forms.frmNet.InsertBarcode(card)
            Assert.True(Pump(Function() Forms.frmCard.lblPrompt.Text <> prompt))
            Assert.Equal(GalviRio.frmCard.States.c01_ScanCard, Forms.frmCard.MyState)
            Forms.frmCard.Start()
        Next
        Forms.frmNet.InsertBarcode("21000000000001")
        Assert.True(Pump(Function() Forms.frmCard.MyState = GalviRio.frmCard.States.c04_WaitingPATRONinfo))
        Forms.frmCard.Start()
    End Sub

    ''' <summary>With ILS None, 99 cards and items are answered in-process by modDemoData.</summary>
    <Fact>
    Public Sub Demo_card_and_item_are_answered_without_a_server()
        Settings(0)
        Options.ILS = Options.ILStypes.None
        Leave()
        Forms.frmCard.Start()
        Assert.True(Pump(Function() Forms.frmNet.FirstLoginSent))
        Assert.True(ScanCard("99001000000010", Forms.FrmCheckOut))
        Assert.Contains("Jordan", Forms.FrmCheckOut.lblPrompt.Text)
        Forms.frmNet.InsertBarcode("99013000000010,F")
        Assert.True(Pump(Function() Forms.FrmCheckOut.dgv.RowCount = 1))
        Assert.Equal("18 Tracks - Bruce Springsteen", Forms.FrmCheckOut.dgv.Rows(0).Cells("dTitle").Value)
        Leave()
    End Sub
End Class
