Imports System.Reflection
Imports GalviRio.Opt

''' <summary>
''' What the check-in, offline, language and TCP server tests share: the settings of a plain run,
''' the kiosk linked to the SIP2 stand-in and the PDF printer.
''' </summary>
Friend NotInheritable Class Ci
    ''' <summary>A GalviRio.ini with only the server in it, the check-in button on the card screen.</summary>
    Public Shared Sub Settings(port As Integer)
        GalviRio.modGlobals.DataFolder = "\GalviRio\"
        Directory.CreateDirectory("/GalviRio")
        GalviRio.Master.Library = GalviRio.Master.Libraries.NotSet
        Options.ILS = Options.ILStypes.SIP2
        Options.IPaddress = "127.0.0.1"
        Options.Port = port
        Options.SIPTimeOut = 5
        Options.BarcodeMinLength = 10
        Options.ReceiptOption_CI = Options.ReceiptOptions.UserDecides
        Options.Offline = Options.OfflineTypes.InformUser
        Options.OfflineCable = True
        GalviRio.Opt.Patron.Options.PasswordRequired = False
        GalviRio.Opt.Patron.Options.CheckInButtonMain = True
        Barcode.PatronIDvalidationEnable = False
        Barcode.DemoItems = False
    End Sub

    ''' <summary>Points the kiosk's SIP2 link (FrmNetSip2) at Options.Port, as frmNet.Start or an Options save does.</summary>
    Public Shared Sub Link()
        If Forms.FrmNetSip2.tmrSIP.Enabled Then Forms.FrmNetSip2.Reset() Else Forms.FrmNetSip2.Start(False)
        Pump(Function() False, 1)
    End Sub

    ''' <summary>Starts the SIP2 stand-in on the port and links the kiosk to it (the hello answered).</summary>
    Public Shared Function StartServer(port As Integer) As Process
        Dim server = StartStandIn("Sip2Server", port, FreePort().ToString())
        Settings(port)
        Link()
        Forms.frmNet.SipServerHello()
        Assert.True(Pump(Function() Forms.frmNet.SIPreplyReady AndAlso Not Forms.FrmOffline.Offline))
        Return server
    End Function

    ''' <summary>PDFs the CUPS PDF printer wrote since the time.</summary>
    Public Shared Function PdfsSince(t As Date) As Integer
        Dim dir = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Return If(Directory.Exists(dir), Directory.GetFiles(dir, "*.pdf").Count(Function(p) File.GetLastWriteTime(p) >= t), 0)
    End Function
End Class

''' <summary>
''' Check-in (frmCheckIn) from the card screen's Check-In button against the SIP2 stand-in: rows from
''' the 10 reply, the hold slip, the receipt choice, and the idle timeout while no reply comes.
''' </summary>
Public Class CheckinTests

    <Fact>
    Public Sub An_item_on_hold_is_listed_and_its_hold_slip_printed()
        Dim server = Ci.StartServer(FreePort())
        Try
            Dim start = Date.Now.AddSeconds(-1)
            Forms.frmCard.Start()
            Tap(Forms.frmCard.BtnCheckin1.lblBig)
            Assert.True(Forms.frmCheckIn.Visible)
            Forms.frmNet.InsertBarcode("31000000000008")
            Dim g = Forms.frmCheckIn.dgvItems
            Assert.True(Pump(Function() g.Rows.Count = 1 AndAlso CStr(g.Rows(0).Cells("clmStatus").Value) = "Done"))
            Assert.Equal("The Long Winter", g.Rows(0).Cells("clmTitle").Value)
            Assert.Equal("Hold shelf", g.Rows(0).Cells("clmLocation").Value)
            Assert.StartsWith("HOLD: Ben Holdsworth (", CStr(g.Rows(0).Cells("clmMessage").Value))
            Assert.True(Pump(Function() Ci.PdfsSince(start) > 0, 30))
        Finally
            Forms.frmCheckIn.GotoFormCard()
            StopStandIn(server)
        End Try
    End Sub

    <Fact>
    Public Sub Done_and_Yes_prints_the_checkin_receipt_and_goes_back_to_the_card_screen()
        Ci.Settings(FreePort())
        Dim start = Date.Now.AddSeconds(-1)
        Forms.frmCard.Start()
        Tap(Forms.frmCard.BtnCheckin1.lblBig)
        GalviRio.modGlobals.ReceiptItemTitle(0) = "The Quiet River"
        GalviRio.modGlobals.ReceiptItemID(0) = "31000000000001"
        GalviRio.modGlobals.ReceiptItemType(0) = "Adult Fiction"
        GalviRio.modGlobals.ReceiptItemCount = 1
        Forms.frmCheckIn.btnDone.PerformClick()
        Assert.True(Forms.frmPrintCheckInReceipt.Visible)
        Forms.frmPrintCheckInReceipt.btnYes.PerformClick()
        Assert.True(Forms.frmCard.Visible)
        Assert.True(Pump(Function() Ci.PdfsSince(start) > 0, 30))
    End Sub

    <Fact>
    Public Sub With_no_reply_the_idle_timeout_still_goes_back_to_the_card_screen()
        Ci.Settings(FreePort())
        Ci.Link()
        GalviRio.modGlobals.PatronTimeout = 2
        Try
            Forms.frmCard.Start()
            Tap(Forms.frmCard.BtnCheckin1.lblBig)
            Forms.frmNet.InsertBarcode("31000000000003")
            Assert.True(Pump(Function() Forms.frmCheckIn.dgvItems.Rows.Count = 1, 30))
            Assert.True(Pump(Function() Forms.frmCard.Visible AndAlso Not Forms.frmCheckIn.Visible, 30))
        Finally
            GalviRio.modGlobals.PatronTimeout = 90
        End Try
    End Sub
End Class
