''' <summary>
''' The start screen (FrmStartup) in the program's data folder /GalviRio, and the error trap that
''' starting installs.
''' </summary>
Public Class StartupTests
    Implements IDisposable

    ''' <summary>
    ''' The data folder is at the file system root, the same folder the program itself uses.
    ''' </summary>
    Private Const Data As String = "/GalviRio/"
    Private Sip As Process

    ''' <summary>Settings of an installed kiosk (first run done) with its SIP2 server on this machine.</summary>
    Private Sub Installed(startupFullscreen As Boolean)
        Dim port = FreePort()
        Sip = StartStandIn("Sip2Server", port, FreePort().ToString())
        Directory.CreateDirectory(Data)
        File.WriteAllText(Data & "FirstRun.txt", "")
        ' Concatenating the Boolean writes it as True or False.
        File.WriteAllText(Data & "GalviRio.ini", "[Database]" & vbCrLf & "IPaddress=127.0.0.1" & vbCrLf & "Port=" & port & vbCrLf &
                          "[Display]" & vbCrLf & "StartupFullscreen=" & startupFullscreen & vbCrLf)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The handlers removed here are the ones starting installs, so one test's error trap does
        ' not stay attached for the next.
        RemoveHandler Application.ThreadException, AddressOf GalviRio.modErrors.HandleExp
        RemoveHandler AppDomain.CurrentDomain.UnhandledException, AddressOf GalviRio.modErrors.HandleAppDomainExp
        ' Setting FrmStartup to Nothing gives each test a new start screen, with its countdown not
        ' yet running.
        Forms.FrmStartup = Nothing
        StopStandIn(Sip)
    End Sub

    <Fact>
    Public Sub Start_screen_finds_no_registered_unit_and_starts_by_itself_in_the_saved_mode()
        Installed(False)
        ' The five databases are deleted first, so the later loop proves that starting creates
        ' them again.
        For Each db In {"itemstatus", "offline", "patronstatus", "usage", "usagemaster"}
            File.Delete(Data & db & ".mdb")
        Next
        Forms.FrmStartup.Show()
        ' These are checked right after Show, before the countdown has had time to end.
        Assert.Equal("Unregistered", GalviRio.Master.UnitName)
        Assert.Equal("HDUnknown", GalviRio.modGlobals.ComputerID)
        Assert.Equal("127.0.0.1", GalviRio.Opt.Options.IPaddress)
        Assert.True(Forms.FrmStartup.btnOptions.Enabled)

        Assert.True(Pump(Function() Not Forms.FrmStartup.Visible, 30))
        ' FlagFullScreen follows the StartupFullscreen=False written by Installed.
        Assert.False(GalviRio.modGlobals.FlagFullScreen)
        Assert.True(Pump(Function() Forms.frmCard.Visible, 30))
        For Each db In {"itemstatus", "offline", "patronstatus", "usage", "usagemaster"}
            Assert.True(File.Exists(Data & db & ".mdb"), db)
        Next
    End Sub

    <Fact>
    Public Sub Options_from_the_start_screen_stops_the_countdown_and_Cancel_leaves_the_settings_untouched()
        Installed(True)
        Forms.FrmStartup.Show()
        ' The settings file's bytes are captured before Options opens, so any rewrite by Cancel
        ' would show up as a difference.
        Dim before = File.ReadAllBytes(Data & "GalviRio.ini")
        Forms.FrmStartup.btnOptions.PerformClick()
        Dim o = Forms.frmOptions
        Assert.True(o.Visible)
        Assert.False(Forms.FrmStartup.tmrAutoStart.Enabled)
        o.txtAddress.Text = "127.0.0.9"
        o.btnCancel.PerformClick()
        ' Cancel disposes the options form, and the edited address must not reach the file.
        Assert.True(o.IsDisposed)
        Assert.True(Forms.FrmStartup.Visible)
        Assert.Equal(before, File.ReadAllBytes(Data & "GalviRio.ini"))
    End Sub

    <Fact>
    Public Sub An_unhandled_exception_is_written_to_ErrorLog_and_shown()
        ' ErrorLog.txt is written under DataFolder, so pointing it at the temp folder keeps the
        ' log where the test reads it.
        GalviRio.modGlobals.DataFolder = Path.GetTempPath()
        Dim log = Path.Combine(Path.GetTempPath(), "ErrorLog.txt")
        File.Delete(log)
        Dim shown = ""
        ' The exception dialog is expected to block inside OnThreadException. This timer ticks in
        ' the dialog's message loop, reads the details and closes it with Okay, which lets the
        ' call return.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim dlg = Application.OpenForms.OfType(Of GalviRio.frmExceptionLog)().FirstOrDefault(Function(d) d.Visible)
                               If dlg Is Nothing Then Return
                               t.Stop()
                               shown = dlg.txtDetails.Text
                               dlg.btnOkayContinue.PerformClick()
                           End Sub
        t.Start()
        ' ErrMain installs the handlers that Dispose later removes.
        GalviRio.modErrors.ErrMain()
        Try
            Throw New InvalidOperationException("forced by a test")
        Catch ex As Exception
            ' OnThreadException raises Application.ThreadException just as an unhandled UI-thread
            ' exception would.
            Application.OnThreadException(ex)
        End Try
        ' The shown text is filled in by the timer before OnThreadException returns.
        Assert.Contains("forced by a test", shown)
        Assert.Contains("Message: forced by a test", File.ReadAllText(log))
    End Sub
End Class
