Imports GalviRio

''' <summary>
''' Updates: FrmUpdateGet reads the update server's listing and downloads what this unit lacks into
''' the Update folder; the program hands over to UpdateGalviRio, which moves them into place.
''' </summary>
Public Class UpdateTests
    <Fact>
    Public Sub Listing_is_read_and_a_newer_file_downloaded_into_the_Update_folder()
        UseDataFolder()
        Dim root = TempFolder()
        ' The tick count makes the name new on every run, so the program folder cannot already
        ' hold it and the listing shows it as a file this unit lacks.
        Dim name = "StaffTestUpdate" & Date.Now.Ticks & ".txt"
        Directory.CreateDirectory(Path.Combine(root, ComputerID))
        File.WriteAllText(Path.Combine(root, ComputerID, name), "new")
        Dim port = FreePort()
        Dim web = StartStandIn("WebStandIn", port, root, Path.Combine(root, "weblog.txt"))
        GalviRio.My.Settings("UpdateUrl1") = "http://127.0.0.1:" & port & "/"
        Dim getter As New FrmUpdateGet
        Try
            getter.Start()
            ' Pump runs the message loop, so the getter's timers can fetch the listing and
            ' download the file within 30 seconds.
            Assert.True(Pump(Function() getter.UpdateStatus = FrmUpdateGet.UpdateStati.ReadytoApply, 30))
            Assert.Equal("new", File.ReadAllText(UpdateFolder & name))
        Finally
            getter.Dispose()
            StopStandIn(web)
            ' Deleting the downloaded copy keeps later runs from finding it already in the Update
            ' folder.
            File.Delete(UpdateFolder & name)
        End Try
    End Sub

    <Fact>
    Public Sub Updater_started_as_the_program_starts_it_moves_the_Update_folder_into_the_program_folder()
        UseDataFolder()
        Dim name = "StaffTestHandOver" & Date.Now.Ticks & ".txt"
        File.WriteAllText(UpdateFolder & name, "new")
        ' The command FrmUpdateGet.ApplyUpdates starts before the program ends.
        Dim ps As New Process
        ps.StartInfo.FileName = AppFolder & "UpdateGalviRio.exe"
        ps.Start()
        Try
            ' A move is shown by both checks together: the file now exists in AppFolder and no
            ' longer exists in UpdateFolder.
            Assert.True(Pump(Function() File.Exists(AppFolder & name) AndAlso Not File.Exists(UpdateFolder & name), 45))
        Finally
            ' Before its restart of GalviRio, 16 s after the copy.
            ps.Kill()
            File.Delete(AppFolder & name)
            File.Delete(UpdateFolder & name)
        End Try
    End Sub

    <Fact>
    Public Sub Files_missing_or_older_here_are_downloaded_and_then_applied_from_the_Update_folder()
        UseDataFolder()
        ' The same time is stamped on every listing row, so each local file's own time decides the
        ' outcome.
        Dim serverTime = Date.Now.AddMinutes(-10)
        Dim current = "StaffTestCurrent.txt", older = "StaffTestOlder" & Date.Now.Ticks & ".txt"
        File.WriteAllText(AppFolder & current, "same")
        File.SetLastWriteTime(AppFolder & current, serverTime)
        File.WriteAllText(AppFolder & older, "old")
        ' Dated a day before the listing, so Comparefiles must mark it for download.
        File.SetLastWriteTime(AppFolder & older, serverTime.AddDays(-1))
        Dim getter As New FrmUpdateGet
        Try
            For Each n In {current, older, "GalviRio.pdb"}
                ' Each row holds the name, size "3" and time, then seven empty cells, so the row
                ' reaches the c5_NeedDownload column.
                Dim row = getter.ListView1.Items.Add(n)
                row.SubItems.Add("3")
                row.SubItems.Add(serverTime.ToString)
                For i = 1 To 7
                    row.SubItems.Add("")
                Next
            Next
            getter.Comparefiles()
            ' Looks up the row by its name and reads the text of its need-download cell.
            Dim need = Function(n As String) getter.ListView1.Items.Cast(Of ListViewItem).First(Function(r) r.Text = n).SubItems(FrmUpdateGet.Ch.c5_NeedDownload).Text
            Assert.Equal("False", need(current))
            Assert.Equal("True", need(older))
            Assert.Equal("", need("GalviRio.pdb"))
            Assert.Equal(FrmUpdateGet.UpdateStati.Busy, getter.UpdateStatus)
            ' Downloaded: the server's size and time in the Update folder.
            File.WriteAllText(UpdateFolder & older, "new")
            ' "new" is three bytes, matching the listed size "3", and the file now carries the
            ' listing's time.
            File.SetLastWriteTime(UpdateFolder & older, serverTime)
            getter.Comparefiles()
            Assert.Equal("False", need(older))
            Assert.Equal(FrmUpdateGet.UpdateStati.ReadytoApply, getter.UpdateStatus)
        Finally
            getter.Dispose()
            File.Delete(AppFolder & current)
            File.Delete(AppFolder & older)
            File.Delete(UpdateFolder & older)
        End Try
    End Sub
End Class
