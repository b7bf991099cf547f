Imports System.Reflection
Imports GalviRio.Opt

''' <summary>
''' Check-in (frmCheckIn) from the card screen's Check-In button against the SIP2 stand-in: rows from
''' the 10 reply, the hold slip, the receipt choice, and the idle timeout while no reply comes.
''' </summary>
Public Class CheckinTests

    <Fact>
    Public Sub An_item_on_hold_is_listed_and_its_hold_slip_printed()
        Dim server = StartServer(FreePort())
        Try
            ' One second back, so a slip stamped in the same second as the test's start is still
            ' counted by PdfsSince.
            Dim start = Date.Now.AddSeconds(-1)
            Forms.frmCard.Start()
            ' The Check-In button takes the Other Languages spot, which stays hidden.
            Assert.True(Forms.frmCard.BtnCheckin1.Visible AndAlso Not Forms.frmCard.btnOtherLang.Visible)
            Tap(Forms.frmCard.BtnCheckin1.lblBig)
            Assert.True(Forms.frmCheckIn.Visible)
            Forms.frmNet.InsertBarcode("31000000000008")
            Dim g = Forms.frmCheckIn.dgvItems
            ' The row exists before the reply arrives, so the wait is for status "Done", after
            ' which title, location and message come from the reply.
            Assert.True(Pump(Function() g.Rows.Count = 1 AndAlso CStr(g.Rows(0).Cells("clmStatus").Value) = "Done"))
            Assert.Equal("The Long Winter", g.Rows(0).Cells("clmTitle").Value)
            Assert.Equal("Hold shelf", g.Rows(0).Cells("clmLocation").Value)
            Assert.StartsWith("HOLD: Ben Holdsworth (", CStr(g.Rows(0).Cells("clmMessage").Value))
            ' The slip follows the finished row, so it gets its own, longer wait of 30.
            Assert.True(Pump(Function() PdfsSince(start) > 0, 30))
        Finally
            ' GotoFormCard leaves check-in the way the screen itself does, so no check-in screen
            ' ticks on into the next test.
            Forms.frmCheckIn.GotoFormCard()
            StopStandIn(server)
        End Try
    End Sub

    ''' <summary>A logo set to the bottom is drawn below the hold slip's and the receipt's text, not over it at the top.</summary>
    <Fact>
    Public Sub Logo_at_the_bottom_is_drawn_below_the_hold_slip_and_the_checkin_receipt()
        ' The media folder is kept here and restored in Finally; the logo is written under the
        ' folder set on the next line.
        Dim media = GalviRio.modGlobals.MediaFolder
        GalviRio.modGlobals.MediaFolder = "/GalviRio/Media/"
        Directory.CreateDirectory("/GalviRio/Media")
        ' A 56 by 20 logo in solid red makes its position on the page detectable by pixel colour.
        Using logo As New Drawing.Bitmap(56, 20)
            Using g = Drawing.Graphics.FromImage(logo)
                g.Clear(Drawing.Color.Red)
            End Using
            logo.Save("/GalviRio/Media/logo.jpg", Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Options.ReceiptLogoPos_CI = Options.LogoPosition.Bottom
        Try
            For Each name In {"GalviRio.PrintHoldTicket", "GalviRio.PrintCheckInReceipt"}
                ' A white page 3000 high keeps either printout, logo included, on the page.
                Using page As New Drawing.Bitmap(300, 3000), g = Drawing.Graphics.FromImage(page)
                    g.Clear(Drawing.Color.White)
                    ' Pd_PrintPage is non-public and Shared in each printing type, so it is found
                    ' by reflection and invoked with a null sender.
                    Dim printPage = GetType(GalviRio.frmCheckIn).Assembly.GetType(name).GetMethod("Pd_PrintPage", BindingFlags.NonPublic Or BindingFlags.Static)
                    Dim bounds As New Drawing.Rectangle(0, 0, 300, 3000)
                    printPage.Invoke(Nothing, {Nothing, New Drawing.Printing.PrintPageEventArgs(g, bounds, bounds, New Drawing.Printing.PageSettings())})
                    ' Column 270 is sampled; R above 200 with G below 80 counts as red, which
                    ' leaves room for JPEG colour drift while white and black never match.
                    Dim red = Function(y As Integer) page.GetPixel(270, y).R > 200 AndAlso page.GetPixel(270, y).G < 80
                    ' Red at y 5 would mean a logo at the top; red anywhere further down shows it
                    ' was drawn below.
                    Assert.False(red(5), name)
                    Assert.True(Enumerable.Range(0, 3000).Any(red), name)
                End Using
            Next
        Finally
            Options.ReceiptLogoPos_CI = Options.LogoPosition.Top
            GalviRio.modGlobals.MediaFolder = media
            File.Delete("/GalviRio/Media/logo.jpg")
        End Try
    End Sub

    <Fact>
    Public Sub Done_and_Yes_prints_the_checkin_receipt_and_goes_back_to_the_card_screen()
        Settings(FreePort())
        Dim start = Date.Now.AddSeconds(-1)
        Forms.frmCard.Start()
        Tap(Forms.frmCard.BtnCheckin1.lblBig)
        ' These fill one receipt item directly, so Done has something to print without a check-in
        ' reply.
        GalviRio.modGlobals.ReceiptItemTitle(0) = "The Quiet River"
        GalviRio.modGlobals.ReceiptItemID(0) = "31000000000001"
        GalviRio.modGlobals.ReceiptItemType(0) = "Adult Fiction"
        GalviRio.modGlobals.ReceiptItemCount = 1
        Forms.frmCheckIn.btnDone.PerformClick()
        Assert.True(Forms.frmPrintCheckInReceipt.Visible)
        Forms.frmPrintCheckInReceipt.btnYes.PerformClick()
        Assert.True(Forms.frmCard.Visible)
        ' The card screen is back at once, while the PDF may take up to 30 to appear.
        Assert.True(Pump(Function() PdfsSince(start) > 0, 30))
    End Sub

    <Fact>
    Public Sub With_no_reply_the_idle_timeout_still_goes_back_to_the_card_screen()
        Settings(FreePort())
        Link()
        ' A timeout of 2 instead of 90 keeps the wait short; Finally puts back 90.
        GalviRio.modGlobals.PatronTimeout = 2
        Try
            Forms.frmCard.Start()
            Tap(Forms.frmCard.BtnCheckin1.lblBig)
            Forms.frmNet.InsertBarcode("31000000000003")
            ' The row appears with no reply, then the idle timeout alone must return to the card
            ' screen.
            Assert.True(Pump(Function() Forms.frmCheckIn.dgvItems.Rows.Count = 1, 30))
            Assert.True(Pump(Function() Forms.frmCard.Visible AndAlso Not Forms.frmCheckIn.Visible, 30))
        Finally
            GalviRio.modGlobals.PatronTimeout = 90
        End Try
    End Sub
End Class
