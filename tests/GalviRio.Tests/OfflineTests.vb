Imports GalviRio.Opt

''' <summary>
''' Offline checkout (FrmOffline): the decision from the options and patronstatus.mdb, checkouts
''' kept in offline.mdb while the SIP2 stand-in is down and resent when it is back, the Offline
''' screen's e-mail of the blocked ones.
''' </summary>
Public Class OfflineTests

    ''' <summary>Runs SQL on a data-folder database through the program's OleDb (its SQLite stand-in).</summary>
    Private Shared Sub Sql(db As String, text As String, ParamArray values As Object())
        ' The OleDb connection and command types are looked up by name in the program's own
        ' assembly, so this helper reaches the databases through the same types the program uses;
        ' the late-bound Object variables carry the calls.
        Dim oledb = GetType(GalviRio.FrmOffline).Assembly
        Dim cn As Object = Activator.CreateInstance(oledb.GetType("System.Data.OleDb.OleDbConnection"), "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=/GalviRio/" & db & ";")
        cn.Open()
        Dim cmd As Object = Activator.CreateInstance(oledb.GetType("System.Data.OleDb.OleDbCommand"), text, cn)
        ' Each value is added as a positional ? parameter, so values must come in the same order
        ' as the ? marks in the SQL.
        For Each v In values
            cmd.Parameters.AddWithValue("?", v)
        Next
        cmd.ExecuteNonQuery()
        cn.Close()
    End Sub

    <Fact>
    Public Sub Checkouts_made_offline_are_kept_and_resent_when_the_server_is_back()
        Dim port = FreePort()
        Dim server = StartServer(port)
        Try
            Options.Offline = Options.OfflineTypes.AllowCheckout
            ' Deleting offline.mdb before Start gives an empty queue, so the row counts below
            ' count only this test's checkouts.
            File.Delete("/GalviRio/offline.mdb")
            Forms.FrmOffline.Start(False)
            Dim queue = Forms.FrmOffline.dgv
            ' The server is stopped before the card read, so the checkout runs offline.
            StopStandIn(server)
            Forms.frmCard.Start()
            Forms.frmNet.InsertBarcode("21000000000001")
            Assert.True(Pump(Function() Forms.FrmCheckOut.Visible AndAlso Forms.FrmOffline.OfflineInProgress, 45))
            Forms.frmNet.InsertBarcode("31000000000002")
            ' The known item and the unknown one are both kept here; the unknown one is refused
            ' only later, on resend.
            Assert.True(Pump(Function() queue.RowCount = 1, 30))
            Forms.frmNet.InsertBarcode("31000000000099")
            Assert.True(Pump(Function() queue.RowCount = 2, 30))
            ' A checkout that can't be saved (offline.mdb gone) is not listed: the patron is sent to the desk.
            File.Move("/GalviRio/offline.mdb", "/GalviRio/offline.away")
            Forms.frmNet.InsertBarcode("31000000000003")
            ' The second condition stops an empty message 56 from letting the wait pass on a blank
            ' label.
            Assert.True(Pump(Function() Forms.FrmCheckOut.lblInfo.Text = GalviRio.Language.Mess(56) AndAlso GalviRio.Language.Mess(56) <> "", 30))
            ' Neither the offline queue nor the checkout list gained a row.
            Assert.Equal({2, 2}, {queue.RowCount, Forms.FrmCheckOut.dgv.RowCount})
            ' offline.mdb is put back before the server returns, so the kept rows can be resent.
            File.Move("/GalviRio/offline.away", "/GalviRio/offline.mdb")
            Forms.FrmCheckOut.GotoFormCard()

            ' Restarting on the same port lets the kiosk's configured address reach the server
            ' again without changing the options.
            server = StartStandIn("Sip2Server", port, FreePort().ToString())
            ' The known item is taken and leaves the queue; the unknown one is refused: Blocked.
            Assert.True(Pump(Function() queue.RowCount = 1 AndAlso CStr(queue.Rows(0).Cells("colStatus").Value) = "Blocked", 90))
            Assert.Equal("31000000000099", queue.Rows(0).Cells("colItemID").Value)
        Finally
            ' InformUser is put back for the other tests.
            Options.Offline = Options.OfflineTypes.InformUser
            StopStandIn(server)
        End Try
    End Sub

    <Fact>
    Public Sub Patronstatus_refuses_barred_and_blocked_patrons_as_the_options_say_and_ids_that_are_no_patrons()
        Settings(FreePort())
        Forms.FrmOffline.Start(False)
        ' The pattern 2100000000000% matches the 14-character test IDs, so rows from earlier runs
        ' are gone and 21000000000001 has no row at all.
        Sql("patronstatus.mdb", "delete from Patron where PatronID like ?", "2100000000000%")
        Sql("patronstatus.mdb", "insert into Patron (PatronID, Status) values (?, ?)", "21000000000005", "BARRED")
        Sql("patronstatus.mdb", "insert into Patron (PatronID, Status) values (?, ?)", "21000000000004", "Blocked")
        Sql("patronstatus.mdb", "insert into Patron (PatronID, Status) values (?, ?)", "21000000000003", "DELINQUENT")
        Options.OfflineBarred = True
        Options.OfflineBlocked = True
        Options.OfflineDelinquent = False
        Dim offline = Forms.FrmOffline
        Assert.False(offline.AllowOffline("21000000000005"))
        Assert.False(offline.AllowOffline("21000000000004"))
        Assert.True(offline.AllowOffline("21000000000003"))
        ' An ID with no row in Patron is allowed, yet 31000000000001, which also has no row, is
        ' refused, so the decision looks at the ID itself and not only at the table.
        Assert.True(offline.AllowOffline("21000000000001"))
        Assert.False(offline.AllowOffline("31000000000001"))
    End Sub

    <Fact>
    Public Sub Email_on_the_offline_screen_mails_each_blocked_transaction_once()
        Settings(FreePort())
        ' A fresh folder for each run, so only this test's mail is found there.
        Dim mailDir = Path.Combine(Path.GetTempPath(), "checkin-mail-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(mailDir)
        Dim mailPort = FreePort()
        Dim mail = StartStandIn("SmtpSink", mailPort, mailDir)
        Try
            ' Points the program's mail at the SMTP sink's port.
            GalviRio.My.MySettings.Default("SmtpPort") = mailPort
            Options.OfflineEmail = "desk@example.org"
            Options.SecurityDisabled = True
            File.Delete("/GalviRio/offline.mdb")
            Forms.FrmOffline.Start(False)
            ' The Blocked row is inserted after Start has created offline.mdb.
            Sql("offline.mdb", "insert into Transactions (ItemID, PatronID, TimeOfCheckout, DueDate, SentToILS) values (?, ?, ?, ?, ?)",
                "31000000000099", "21000000000001", Now.ToString(), "Unavailable*", "Blocked")
            ' Utilities, Offline, Done; then Utilities, Offline again.
            Tap(Forms.frmCard.PnlMenuTools)
            ' Opening the Offline screen, leaving it and opening it again must not add the
            ' transaction to the mail a second time.
            Forms.frmUtilities.btnOffline.PerformClick()
            Forms.FrmOffline.btnDone.PerformClick()
            Tap(Forms.frmCard.PnlMenuTools)
            Forms.frmUtilities.btnOffline.PerformClick()
            Forms.FrmOffline.btnEmail.PerformClick()
            Assert.True(Pump(Function() Directory.GetFiles(mailDir).Length > 0, 30))
            Dim m = File.ReadAllText(Directory.GetFiles(mailDir)(0))
            Assert.Contains("To: desk@example.org", m)
            ' Single proves the blocked item appears exactly once in the message.
            Assert.Single(Text.RegularExpressions.Regex.Matches(m, "Item: 31000000000099"))
            Forms.FrmOffline.btnDone.PerformClick()
        Finally
            StopStandIn(mail)
            Directory.Delete(mailDir, True)
        End Try
    End Sub
End Class
