Imports System.Reflection
Imports GalviRio

''' <summary>
''' The staff tools behind the Utilities screen: statistics from the usage database, the diagnostics
''' mail and web log, the delinquent-patron import, the SIP2 emulator, and the rules they rest on.
''' </summary>
Public Class StaffTests
    <Fact>
    Public Sub Checkouts_and_a_payment_logged_by_frmDatabase_are_counted_by_Statistics()
        UseDataFolder()
        Dim coin = Opt.Payment.CoinEnabled
        Opt.Payment.CoinEnabled = True
        Forms.FrmStatistics.Start()
        ' The usage database accumulates across runs, so the counts are compared as differences
        ' from this snapshot.
        Dim before = Report()
        ' A patron ID made from the clock ticks is new on each run, so Patrons Served must rise by
        ' exactly one.
        Dim patron = "2199" & Date.Now.Ticks
        With Forms.frmDatabase
            ' The shared fields are set once, and only ItemID changes between the two Logsip2
            ' calls. That gives two items of media type 3 for one patron.
            .TransType = "CheckOut" : .PatronID = patron : .MediaType = "3" : .Okay = True
            .ItemID = "31000000000001" : .Logsip2()
            .ItemID = "31000000000002" : .Logsip2()
            .Pay.Clear() : .Pay.PatronID = patron : .Pay.Amount = "5.00" : .Pay.MediaFee = "2.00"
            .LogPayment()
        End With
        Forms.FrmStatistics.Showit()
        Dim after = Report()
        Forms.FrmStatistics.Hide()
        Opt.Payment.CoinEnabled = coin
        ' The leading space is part of the row label as the report shows it.
        Dim cd = " " & FrmStatistics.MediaTypeToString("3")
        Assert.Equal(Val(before("Patrons Served:")) + 1, Val(after("Patrons Served:")))
        Assert.Equal(Val(before("Items:")) + 2, Val(after("Items:")))
        ' The media-type row may not exist before the first logged item, so a missing row counts
        ' as zero.
        Assert.Equal(If(before.ContainsKey(cd), Val(before(cd)), 0) + 2, Val(after(cd)))
        Assert.Equal(Val(before("No. of Payments: ")) + 1, Val(after("No. of Payments: ")))
        ' 5.00 paid against a 2.00 media fee is 2.00 media and 3.00 fine.
        Assert.Equal(Val(before("  Tot Fines: ")) + 3, Val(after("  Tot Fines: ")))
    End Sub

    <Fact>
    Public Sub Diagnostics_report_is_mailed_with_the_settings_file_and_logged_to_the_web_service()
        UseDataFolder()
        ' A settings file is saved if none exists, so the report has a file to attach.
        If Not File.Exists(IniFilename) Then Opt.Options.Save()
        Dim folder = TempFolder()
        Dim weblog = Path.Combine(folder, "weblog.txt")
        Dim smtpPort = FreePort(), webPort = FreePort()
        Dim smtp = StartStandIn("SmtpSink", smtpPort, folder)
        Dim web = StartStandIn("WebStandIn", webPort, folder, weblog)
        Try
            GalviRio.My.Settings("SmtpPortDiags") = smtpPort
            GalviRio.My.Settings("GalviRio_com_galvirio_www_galvirio") = "http://127.0.0.1:" & webPort & "/service.asmx"
            ' Setting the default instance to Nothing makes its next use build a fresh form after
            ' the URL change.
            Forms.frmWebservice = Nothing
            Forms.FrmDiags.Start(False)
            Assert.True(Pump(Function() Forms.FrmDiags.btnEmailRpt.Enabled))
            Forms.FrmDiags.btnEmailRpt.PerformClick()
            ' The folder is new, so exactly one .eml file means exactly one report was sent.
            Assert.True(Pump(Function() Directory.GetFiles(folder, "*.eml").Length = 1))
            Assert.Contains("filename=GalviRio.ini", File.ReadAllText(Directory.GetFiles(folder, "*.eml")(0)))
            Assert.True(Pump(Function() File.Exists(weblog) AndAlso File.ReadAllText(weblog).Contains(vbTab & "diags" & vbTab)))
        Finally
            Forms.FrmDiags.Hide()
            StopStandIn(smtp)
            StopStandIn(web)
        End Try
    End Sub

    <Fact>
    Public Sub Two_delinquent_lines_are_imported_into_patronstatus()
        UseDataFolder()
        Opt.Options.OfflineUseDelinq = True
        Dim id = "2198" & Date.Now.Ticks
        ' Under Mono the program's C:\delinquent\delinq. is this file below its working folder.
        Directory.CreateDirectory("C:/delinquent")
        ' Two LF-ended lines in the form ID|status|, one per patron, with IDs that differ only in
        ' their last digit.
        File.WriteAllText("C:/delinquent/delinq.", id & "1|BLOCKED|" & vbLf & id & "2|OK|" & vbLf)
        Try
            Dim import As New frmImport
            import.start()
            Assert.True(Pump(Function() import.percent >= 100))
            Assert.Equal("BLOCKED", Forms.FrmOffline.GetPatronStatus(id & "1"))
            Assert.Equal("OK", Forms.FrmOffline.GetPatronStatus(id & "2"))
        Finally
            Opt.Options.OfflineUseDelinq = False
            File.Delete("C:/delinquent/delinq.")
            Directory.Delete("C:/delinquent")
            ' Each level is removed from the innermost outwards, because a non-recursive delete
            ' needs an empty folder.
            Directory.Delete("C:")
        End Try
    End Sub

    <Fact>
    Public Sub Emulator_message_is_sent_to_the_server_and_its_reply_logged()
        Dim port = FreePort()
        Dim server = StartStandIn("Sip2Server", port, FreePort().ToString())
        Try
            Settings(port)
            Link()
            AB = "31000000000003"
            ' The item-info dialog is confirmed as soon as it shows, so the emulator goes on to
            ' send without waiting for a tap.
            AddHandler Forms.dlgItemInfo.Shown, Sub() Forms.dlgItemInfo.OK_Button.PerformClick()
            Forms.frmEmulator.Show()
            Forms.frmEmulator.btnItemInfo.PerformClick()
            ' Item Information Response is SIP2 message 18. The logged reply must carry the item
            ' ID set in AB.
            Assert.True(Pump(Function() Forms.FrmNetSip2.txtLog.Lines.Any(Function(l) l.Contains("RX:18") AndAlso l.Contains("AB31000000000003|"))))
        Finally
            Forms.frmEmulator.Hide()
            StopStandIn(server)
        End Try
    End Sub

    <Fact>
    Public Sub Date_dialog_hides_on_a_key_and_opens_again()
        Dim d As New dlgDateChanger With {.Value = Today}
        d.start(0, 0)
        ' OnKeyUp is protected, so it is invoked through reflection to deliver the key without a
        ' real keyboard.
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d, {New KeyEventArgs(Keys.A)})
        Assert.False(d.Visible)
        ' A second start shows the same dialog again after the key hid it.
        d.start(0, 0)
        Assert.True(d.Visible)
        d.Close()
    End Sub

    <Fact>
    Public Sub Report_masks_the_patron_id_but_its_last_four_characters()
        ' The 14-character ID keeps its last four characters, and ten asterisks replace the rest.
        Assert.Equal("64|AA**********0003|AEAnn|", modEmailDiags.FindAndObfuscate("64|AA21000000000003|AEAnn|", "|AA", "|"))
        ' A five-character ID is left as it is.
        Assert.Equal("64|AA12345|", modEmailDiags.FindAndObfuscate("64|AA12345|", "|AA", "|"))
        ' An ID at the end of the text, with no closing bar, is still masked.
        Assert.Equal("64|AEAnn|AA**********0003", modEmailDiags.FindAndObfuscate("64|AEAnn|AA21000000000003", "|AA", "|"))
        ' Text without the |AA field is returned unchanged.
        Assert.Equal("98YYYY|AOMain|", modEmailDiags.FindAndObfuscate("98YYYY|AOMain|", "|AA", "|"))
    End Sub

    ''' <summary>The report's rows by their label (the last row wins).</summary>
    Private Function Report() As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        For Each i As ListViewItem In Forms.FrmStatistics.lvRpt.Items
            ' The indexer overwrites earlier rows that share a label, so the last one wins.
            d(i.Text) = i.SubItems(1).Text
        Next
        Return d
    End Function
End Class

''' <summary>
''' The program's folders as it sets them at start, the program folder being that of GalviRio.exe
''' (the test host runs from elsewhere), and its data files as the offline store extracts them.
''' </summary>
Public Module StaffHost
    Public Sub UseDataFolder()
        ' The startup form is only needed for SetFolders, and Using disposes it right after.
        Using startup As New GalviRio.FrmStartup
            startup.SetFolders()
        End Using
        ' The base directory is trimmed and given a single trailing slash, so later paths can be
        ' joined by simple concatenation.
        AppFolder = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"
        ComputerID = "HDUnknown"
        ' Automatic updates are turned off before the offline store starts.
        Opt.Options.AutomaticUpdates = False
        GalviRio.My.MyProject.Forms.FrmOffline.Start(False)
    End Sub

    Public Function TempFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "galvirio-staff-" & Guid.NewGuid.ToString("N"))).FullName
    End Function
End Module
