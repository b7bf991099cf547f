''' <summary>
''' Coins in the Jamex acceptor (its stand-in, fed by the test) as frmCoin hands them to the screens:
''' money on hand at checkout pays the fees, coins on the card screen become a donation or go back.
''' </summary>
Public Class CoinTests

    ''' <summary>Coins on in the options and frmCoin started, as frmNet.Start does at boot.</summary>
    Private Shared Sub CoinsOn()
        GalviRio.Opt.Payment.CoinEnabled = True
        Forms.frmCoin.Init(False)
        Forms.frmNet.BarcodeAllowDupe(10)
    End Sub

    ''' <summary>The acceptor unplugged and coins off again: frmCoin finds no device, as in the other tests.</summary>
    Private Shared Sub CoinsOff()
        Forms.FrmCoinJamex = Nothing
        Pump(Function() Not Forms.frmCoin.Online, 5)
        GalviRio.Opt.Payment.CoinEnabled = False
    End Sub

    <Fact>
    Public Sub Coins_held_at_checkout_pay_the_fees_on_Done_and_the_receipt_prints()
        Dim server = StartCardScreen()
        Try
            CoinsOn()
            Assert.True(ScanCard("21000000000003", Forms.frmFines))
            Forms.frmFines.btnContinue.PerformClick()
            Dim start = Date.Now.AddSeconds(-1)
            Forms.FrmCoinJamex.Insert(2D)
            Assert.True(Pump(Function() Forms.frmCoin.Online))
            Tap(Forms.FrmCheckOut.btnDoneNew.lblBig)
            Assert.True(Pump(Function() Forms.frmCard.Visible AndAlso Not Forms.FrmCheckOut.Visible, 45))
            Assert.True(Pump(Function() PdfsSince(start) > 0, 60))
            Assert.Equal(0.0, Forms.frmCoin("test"))
            ' The server took the 37: 2.00 of the 12.50 paid.
            Forms.frmNet.BarcodeAllowDupe(10)
            Assert.True(ScanCard("21000000000003", Forms.frmFines))
            Assert.Equal("$10.50", Forms.frmFines.txtTotal.Text)
        Finally
            Leave()
            CoinsOff()
            StopStandIn(server)
        End Try
    End Sub

    <Fact>
    Public Sub Coins_on_the_card_screen_are_refunded_on_Cancel_and_kept_as_a_donation_on_Done()
        Dim server = StartCardScreen()
        Try
            CoinsOn()
            GalviRio.Opt.Payment.CreditCardEnabled = True
            Tap(Forms.frmCoin.Button1)
            Forms.FrmCoinJamex.Insert(0.75D)
            Assert.True(Pump(Function() Forms.frmPayDonateMethod.Visible))
            Forms.frmPayDonateMethod.btnPayWithCash.PerformClick()
            Forms.FrmCoinJamex.Insert(0.25D)
            Assert.True(Pump(Function() Forms.frmDonationNew.txtTotal.Text = "$ 1.00"))
            Forms.frmDonationNew.btnReturnChange.PerformClick()
            Assert.True(Forms.frmCard.Visible)
            Assert.False(Pump(Function() Forms.frmPayDonateMethod.Visible, 1))
            Assert.Equal(0.0, Forms.frmCoin("test"))
            Forms.FrmCoinJamex.Insert(0.25D)
            Assert.True(Pump(Function() Forms.frmPayDonateMethod.Visible))
            Forms.frmPayDonateMethod.btnPayWithCash.PerformClick()
            Assert.DoesNotContain("donation acc", Forms.frmCoin.txtLog.Text)
            Forms.frmDonationNew.btnDone.PerformClick()
            Assert.True(Forms.frmCard.Visible AndAlso Not Forms.frmDonationNew.Visible)
            Assert.Contains("donation acc", Forms.frmCoin.txtLog.Text)
            Assert.Equal(0.0, Forms.frmCoin("test"))
        Finally
            CoinsOff()
            GalviRio.Opt.Payment.CreditCardEnabled = False
            StopStandIn(server)
        End Try
    End Sub
End Class
