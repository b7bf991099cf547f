''' <summary>
''' The overdue screen (frmOverdue) at a Pelvetra unit: the card screen sends a patron with overdue
''' items there; it lists them (17 per item, 63 overdue and fine items) and Exit goes back.
''' </summary>
Public Class OverdueTests

    <Fact>
    Public Sub Overdue_items_are_listed_readably_and_Exit_goes_back_to_the_full_card_screen()
        Dim server = StartCardScreen()
        Dim screen = Forms.frmOverdue
        Try
            GalviRio.Master.Library = GalviRio.Master.Libraries.Pelvetra
            GalviRio.Opt.Patron.Options.FineDetails = True ' as Options.Load gives without a setting
            Dim card = Forms.frmCard.Bounds
            Assert.True(ScanCard("21000000000004", screen))
            Dim dgv = screen.dgv
            Assert.True(Pump(Function() dgv.RowCount = 3 AndAlso Enumerable.Range(0, 3).All(Function(i) CStr(dgv.Rows(i).Cells(3).Value) <> "")))
            Dim row = Enumerable.Range(0, 3).Single(Function(i) CStr(dgv.Rows(i).Cells(0).Value) = "31000000000008")
            Assert.Equal("The Long Winter", dgv.Rows(row).Cells(1).Value)
            Assert.Equal(Format(Today.AddDays(-10), "MM/dd/yy"), dgv.Rows(row).Cells(2).Value)
            Assert.Equal("Overdue", dgv.Rows(row).Cells(3).Value)
            Assert.Equal("$0.00", screen.txtTotal.Text)
            ' The row's text must be drawn, not only stored.
            Assert.True(DarkPixelsInRow(dgv, row) > 50, "row drawn without text")
            ' On the kiosk's whole screen (maximized there; no window manager here) Exit lies clear of the list.
            screen.Bounds = Windows.Forms.Screen.PrimaryScreen.Bounds
            Assert.True(screen.grpDetails.Bottom <= screen.btnExit.Top)
            Tap(screen.btnExit)
            Assert.True(Forms.frmCard.Visible)
            Assert.False(screen.Visible)
            Assert.Equal(card, Forms.frmCard.Bounds)
        Finally
            If screen.Visible Then screen.GotoFormCard()
            ' The last item read at this unit had a due date, which prices the next checkout as a
            ' renewal; an item without one, as the next at this unit would, clears that.
            GalviRio.sip.globals.RespAnalyze("1803000120261215    052000AB31000000000001|AY1AZ0000")
            GalviRio.Master.Library = GalviRio.Master.Libraries.NotSet
            GalviRio.Opt.Patron.Options.FineDetails = False
            Leave()
            StopStandIn(server)
        End Try
    End Sub
End Class
