''' <summary>
''' The RFID reader driver's (frmRFID) frame check, and the tag memory layout of RFIDtag.
''' </summary>
Public Class RfidTests
    <Fact>
    Public Sub Frame_CRC_is_the_reflected_CCITT_check_and_closes_its_own_frame()
        Dim rfid = GalviRio.My.MyProject.Forms.frmRFID
        ' The nine-digit string is the standard CRC check input. The result comes back low byte
        ' first.
        Assert.Equal(Chr(&H91) & Chr(&H6F), rfid.CRC16("123456789"))
        Dim frame = Chr(7) & Chr(&HFF) & Chr(&HB0) & Chr(1) & Chr(0)
        ' Appending a frame's CRC and running the CRC over the whole again must give zero, so a
        ' received frame can be checked in one pass.
        Assert.Equal(Chr(0) & Chr(0), rfid.CRC16(frame & rfid.CRC16(frame)))
    End Sub

    <Fact>
    Public Sub Tag_fields_go_to_their_bytes_and_back()
        Dim t As New GalviRio.RFIDtag With {.TypeOfUsage = GalviRio.RFIDtag.UsageTypes.ForCirculation, .Version = 1,
            .PartsInItem = 2, .PartNumber = 1, .PrimaryItemID = "31000000000001", .CountryOfLibrary = "US", .OwnerLibrary = "MAIN"}
        t.ModelToMem()
        ' A single byte carries both the usage type and the version, so the first character is
        ' &H11 for ForCirculation version 1. The parts, the ID, and then two zero characters
        ' follow.
        Assert.Equal(Chr(&H11) & Chr(2) & Chr(1) & "31000000000001" & Chr(0) & Chr(0) & "XXUSMAIN", t.Memory.Substring(0, 27))
        ' A tag built from the memory alone must give back every field through MemToModel.
        Dim back As New GalviRio.RFIDtag With {.Memory = t.Memory}
        back.MemToModel()
        Assert.Equal({1, 2, 1}, {back.Version, back.PartsInItem, back.PartNumber})
        Assert.Equal(GalviRio.RFIDtag.UsageTypes.ForCirculation, back.TypeOfUsage)
        Assert.Equal("US", back.CountryOfLibrary)
        Assert.Equal("MAIN", back.OwnerLibrary)
        Assert.Equal("31000000000001", back.PrimaryItemID)
    End Sub

    <Fact>
    Public Sub Inventory_reply_with_a_flag_6_record_reads_the_records_after_it()
        Dim rfid = GalviRio.My.MyProject.Forms.frmRFID
        Dim uid1 = "ABCDEFGH", uid2 = "IJKLMNOP"
        ' After the five header bytes, each record is two bytes followed by an 8-character UID.
        ' The first record has 6 where the second has 3, and "cc" fills the trailing frame check.
        rfid.Parse_Inventory(Chr(0) & Chr(&HFF) & Chr(&HB0) & Chr(0) & Chr(2) & Chr(6) & Chr(0) & uid1 & Chr(3) & Chr(0) & uid2 & "cc")
        Assert.Equal(2, rfid.Count)
        ' UID is one-based, and the record after the flag-6 record must still be read.
        Assert.Equal({uid1, uid2}, {rfid.UID(1), rfid.UID(2)})
    End Sub
End Class
