Imports GalviRio.Opt
Imports PatronOptions = GalviRio.Opt.Patron.Options

''' <summary>
''' Checkout (FrmCheckOut) against the SIP2 stand-in: items by scanner, refusals, override and the
''' part-of-set dialog, media fees, renewals, View My Account and Done; and the SIP2 replies it reads.
''' </summary>
Public Class CheckoutTests

    Private Shared ReadOnly Property Grid As DataGridView
        Get
            Return Forms.FrmCheckOut.dgv
        End Get
    End Property

    ''' <summary>Logs Ann (plain patron) in and scans one item.</summary>
    Private Shared Function CheckOut(item As String) As Process
        Dim server = StartCardScreen()
        Assert.True(ScanCard("21000000000001", Forms.FrmCheckOut))
        Forms.frmNet.InsertBarcode(item)
        Return server
    End Function

    Private Shared Function RowTitle(i As Integer) As String
        Return CStr(Grid.Rows(i).Cells("dTitle").Value)
    End Function

    <Fact>
    Public Sub Good_item_is_listed_readably_with_title_and_due_date()
        Dim server = CheckOut("31000000000001")
        Try
            Assert.True(Pump(Function() Grid.RowCount = 1))
            Assert.Equal("The Quiet River", RowTitle(0))
            Assert.Equal(Format(Today.AddDays(21), "MMM dd, yyyy"), Grid.Rows(0).Cells("dDateDue").Value)
            ' The row's text must be drawn, not only stored.
            Assert.True(DarkPixelsInRow(Grid, 0) > 50, "row drawn without text")
        Finally
            Leave()
            StopStandIn(server)
        End Try
    End Sub

    <Fact>
    Public Sub Refused_item_shows_the_reason_and_staff_override_with_password_checks_it_out()
        Dim server = CheckOut("31000000000005")
        Try
            Assert.True(Pump(Function() Forms.FrmCheckOut.lblPrompt.Text.Contains("checked out to another patron")))
            Assert.Equal(0, Grid.RowCount)
            Options.SecurityDisabled = False
            Options.SecurityPassUtil = "1"
            WhenShown(Forms.frmOverride, Forms.frmOverride.lbOverride.lblBig)
            Dim big = Forms.frmKeyPadBig.PinSmallv21
            WhenShown(Forms.frmKeyPadBig, big.lbl_1, big.lblEnter)
            Tap(Forms.FrmCheckOut.pnlOverride)
            Assert.True(Pump(Function() Grid.RowCount = 1))
            Assert.Equal("Ocean Atlas", RowTitle(0))
        Finally
            Leave()
            StopStandIn(server)
        End Try
    End Sub

    <Fact>
    Public Sub Part_of_a_set_asks_frmMultiple_and_Yes_checks_it_out()
        Dim server = StartCardScreen()
        Try
            PatronOptions.AssociatedItems = True
            Assert.True(ScanCard("21000000000001", Forms.FrmCheckOut))
            WhenShown(Forms.frmMultiple, Forms.frmMultiple.btnYes)
            Forms.frmNet.InsertBarcode("31000000000007")
            Assert.True(Pump(Function() Grid.RowCount = 1))
            Assert.Equal("Learn Spanish book and CD", RowTitle(0))
        Finally
            Leave()
            StopStandIn(server)
        End Try
    End Sub

    ''' <summary>A DVD with a fee: No checks it back in at once (09); Yes lists it with its price.</summary>
    <Fact>
    Public Sub Media_fee_No_returns_the_item_and_Yes_lists_it_with_the_fee()
        Dim server = StartCardScreen()
        Try
            MediaFees.Enabled = True
            MediaFees.Fees.Add(New MediaFees.MediaFee With {.Lookin = "I-TYPE", .Find = "DVD", .Price = "1.00", .Comment = "DVD"})
            Assert.True(ScanCard("21000000000001", Forms.FrmCheckOut))
            WhenShown(Forms.frmMediaFeeAccept, Forms.frmMediaFeeAccept.btnNo)
            Forms.frmNet.InsertBarcode("31000000000004")
            ' The check-in reply (10) must put checkout back to waiting for items, not its 6 s timeout.
            Assert.True(Pump(Function() Forms.frmDatabase.Responselog.StartsWith("10") AndAlso
                                 Forms.FrmCheckOut.lblDebug3.Text = "WaitingItem2", 4))
            ' The 09 carries the institution and terminal password fields, as the check-in screen's does.
            Assert.Matches("^09Y.{36}AO" & GalviRio.modGlobals.AO & "\|AB31000000000004\|AC", Forms.frmDatabase.Request)
            Assert.Equal(0, Grid.RowCount)
            WhenShown(Forms.frmMediaFeeAccept, Forms.frmMediaFeeAccept.btnYes)
            Forms.frmNet.BarcodeAllowDupe(10)
            Forms.frmNet.InsertBarcode("31000000000004")
            Assert.True(Pump(Function() Grid.RowCount = 1))
            Assert.Equal("1.00", Grid.Rows(0).Cells("dPrice").Value)
            Assert.Equal("1.00", Forms.FrmCheckOut.txtAmtDue.Text)
        Finally
            Leave()
            StopStandIn(server)
        End Try
    End Sub

    ''' <summary>Koha: an item the patron already has is renewed (29/30), at no charge.</summary>
    <Fact>
    Public Sub Koha_renews_an_item_the_patron_already_has()
        Dim server = StartCardScreen()
        Try
            Options.ILS = Options.ILStypes.Koha
            Assert.True(ScanCard("21000000000001", Forms.FrmCheckOut))
            Forms.frmNet.InsertBarcode("31000000000011")
            Assert.True(Pump(Function() Grid.RowCount = 1))
            Assert.Equal("Map Reading Basics", RowTitle(0))
            Assert.StartsWith("30", Forms.frmDatabase.Responselog)
        Finally
            Leave()
            StopStandIn(server)
        End Try
    End Sub

    ''' <summary>View My Account pauses checkout; frmFines offers Pay, and Exit resumes with the rows kept.</summary>
    <Fact>
    Public Sub View_My_Account_offers_Pay_and_Exit_resumes_the_checkout()
        Dim server = StartCardScreen()
        Try
            PatronOptions.MyAcctButton = True
            Assert.True(ScanCard("21000000000001", Forms.FrmCheckOut))
            Assert.True(Forms.FrmCheckOut.BtnMyAccount1.Visible)
            Forms.frmNet.InsertBarcode("31000000000001")
            Assert.True(Pump(Function() Grid.RowCount = 1))
            Tap(Forms.FrmCheckOut.BtnMyAccount1.lblBig)
            Assert.True(Forms.frmFines.Visible)
            Assert.True(Forms.frmFines.btnPay.Visible)
            Assert.False(Forms.frmFines.btnContinue.Visible)
            Forms.frmFines.btnExit.PerformClick()
            Assert.True(Forms.FrmCheckOut.Visible)
            Assert.Equal(1, Grid.RowCount)
            Assert.True(Forms.FrmCheckOut.tmrMain.Enabled)
        Finally
            Leave()
            StopStandIn(server)
        End Try
    End Sub

    ''' <summary>Done with items and the receipt option "user decides" asks frmPrintReceipt; its caption comes back.</summary>
    <Fact>
    Public Sub Done_asks_for_the_receipt_and_the_button_caption_comes_back()
        Dim server = CheckOut("31000000000001")
        Try
            Assert.True(Pump(Function() Grid.RowCount = 1))
            Dim done = Forms.FrmCheckOut.btnDoneNew
            Dim caption = done.TextSmall
            Tap(done.lblBig)
            Assert.Equal("Processing...", done.TextSmall)
            Assert.True(Pump(Function() Forms.frmPrintReceipt.Visible))
            Assert.False(Forms.FrmCheckOut.Visible)
            Assert.True(Pump(Function() done.TextSmall = caption, 30))
        Finally
            Leave()
            StopStandIn(server)
        End Try
    End Sub

    ''' <summary>18: circulation status at 3, fields from 27; AH before AB, dashed due dates.</summary>
    <Fact>
    Public Sub Item_information_reply_is_read_by_position_and_tag()
        Settings(0)
        GalviRio.sip.globals.RespAnalyze("1803000120261215    052000AH2026-12-22|AB31000000000004|AJNight Train [videorecording]|CK006|AQMedia|CRMedia|CHLoancode=DVD~|AFOn loan|AY1AZ0000")
        Assert.Equal("03", GalviRio.modGlobals.RspCirculationStatus)
        Dim it = GalviRio.sip.item.item.currentitem
        Assert.Equal("31000000000004", it.id)
        Assert.Equal("Night Train [videorecording]", it.title)
        Assert.Equal("12/22/2026", it.duedate)
        Assert.Equal("006", it.mediatype)
        Assert.Equal("DVD", it.itype)
        Assert.Equal("Media", it.AQ)
    End Sub
End Class
