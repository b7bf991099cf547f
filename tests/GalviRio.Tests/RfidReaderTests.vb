''' <summary>
''' The RFID jobs on the reader's driver stand-in (stubs/FEUSB), with tags laid on its antenna by a
''' tags file that GALVIRIO_TAGS names: RFID Test, the Tag Creator and the card screen's card poll.
''' </summary>
Public Class RfidReaderTests
    ''' <summary>
    ''' Each constant is one line of the tags file. A line begins with the tag's UID, which is what
    ''' lblUID is compared against.
    ''' </summary>
    Private Const Item = "E004010000000001 07  11010100 00000000 00000000 00001c31 bffcf001" ' 31000000000001
    Private Const Blank = "E004010000000002 00"
    Private Const Card = "E004010000000003 00  81010100 00000000 00000000 00001319 718a5001" ' 21000000000001
    ''' <summary>
    ''' TagsFile holds the temp file currently on the antenna, or Nothing when the antenna is empty.
    ''' </summary>
    Private Shared TagsFile As String

    ''' <summary>Lays these tags on the antenna; none takes every tag off again.</summary>
    Private Shared Sub Antenna(ParamArray tags As String())
        ' The previous file is deleted first, so each call leaves at most one temp file behind.
        If TagsFile IsNot Nothing Then File.Delete(TagsFile) : TagsFile = Nothing
        ' With no tags, TagsFile stays Nothing. Setting an environment variable to Nothing removes
        ' it, which empties the antenna.
        If tags.Length > 0 Then TagsFile = Path.GetTempFileName() : File.WriteAllLines(TagsFile, tags)
        Environment.SetEnvironmentVariable("GALVIRIO_TAGS", TagsFile)
    End Sub

    <Fact>
    Public Sub RFID_Test_lists_the_tags_and_decodes_the_first_tags_item_id()
        GalviRio.Opt.Options.SecurityDisabled = True
        Tap(Forms.frmCard.PnlMenuTools)
        Forms.frmUtilities.btnRFID.PerformClick()
        Try
            ' The tags are laid after the screen is open, so its own polling has to pick them up;
            ' Pump waits for that.
            Antenna(Item, Blank)
            Dim screen = Forms.frmRFIDtest
            ' Both tags must be listed, but only the first carries an item ID to decode into
            ' lblPrimaryID.
            Assert.True(Pump(Function() screen.lvItems.Items.Count = 2 AndAlso screen.lblPrimaryID.Text = "31000000000001"))
            Assert.Equal("E004010000000001", screen.lblUID.Text)
        Finally
            ' The antenna is cleared in Finally, so a failed assert still leaves it empty for the
            ' next test.
            Antenna()
            Forms.frmRFIDtest.btnDone.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub Tag_Creator_programs_the_scanned_barcode_into_the_tag_on_the_antenna()
        GalviRio.Opt.Options.SecurityDisabled = True
        Tap(Forms.frmCard.PnlMenuTools)
        Forms.frmUtilities.btnRFIDcreate.PerformClick()
        Try
            Antenna(Blank)
            ' InsertBarcode feeds the ID in the same way as a scan.
            Forms.frmNet.InsertBarcode("31000000000002")
            Dim rows = Forms.frmRFIDcreate.lvItems.Items
            Assert.True(Pump(Function() rows.Count = 1 AndAlso rows(0).SubItems(1).Text = "Programmed"))
            ' The expected memory is built with the same RFIDtag model and the same country and
            ' library options the Tag Creator uses.
            Dim shown As New GalviRio.RFIDtag With {.PrimaryItemID = "31000000000002",
                .CountryOfLibrary = GalviRio.Opt.Options.RFID_country, .OwnerLibrary = GalviRio.Opt.Options.RFID_LibraryName}
            shown.ModelToMem()
            ' The first 32 characters of that model memory must equal what the driver reads back
            ' from the UID kept in the row's Tag.
            Assert.Equal(Left(shown.Memory, 32), Forms.frmRFID.GetMemory(CType(rows(0).Tag, GalviRio.RFIDtag).UID))
        Finally
            Antenna()
            Forms.frmRFIDcreate.btnDone.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub Patron_card_on_the_antenna_logs_the_patron_in_from_the_card_screen()
        Dim server = StartCardScreen()
        Try
            Antenna(Card)
            Assert.True(Pump(Function() Forms.FrmCheckOut.Visible))
            Assert.Contains("Ann", Forms.FrmCheckOut.lblPrompt.Text)
        Finally
            Antenna()
            ' Leave runs before the server is stopped, while the link is still up.
            Leave()
            StopStandIn(server)
        End Try
    End Sub
End Class
