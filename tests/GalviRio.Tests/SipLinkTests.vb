''' <summary>
''' The link to the circulation server (FrmNetSip2, frmNet) against the SIP2 stand-in.
''' </summary>
Public Class SipLinkTests
    <Fact>
    Public Sub Hello_is_answered_and_the_kiosk_goes_online()
        Dim port = FreePort()
        Dim server = StartStandIn("Sip2Server", port, FreePort().ToString())
        Try
            GalviRio.Opt.Options.IPaddress = "127.0.0.1"
            GalviRio.Opt.Options.Port = port
            GalviRio.My.MyProject.Forms.FrmNetSip2.Start(False)
            Pump(Function() False, 1)
            ' In SIP2, this is an SC Status message: status 0, print width 120 and protocol
            ' version 2.00.
            GalviRio.My.MyProject.Forms.frmNet.SIPsend("9901202.00")
            ' The reply may take up to 30 s. The kiosk must then count as online.
            Assert.True(Pump(Function() GalviRio.My.MyProject.Forms.frmNet.SIPreplyReady, 30))
            Assert.False(GalviRio.My.MyProject.Forms.FrmOffline.Offline)
        Finally
            StopStandIn(server)
        End Try
    End Sub
End Class
