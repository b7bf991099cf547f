Imports HIDIOWINCS

''' <summary>
''' The Delcom boards (simulated by the HIDIOWINCS stand-in) as FrmDelcom finds them by their role
''' jumpers and IOmod drives them: pins, desensitizing on the main I/O and X7 boards, the case
''' opener and the X7D tray sensor.
''' </summary>
Public Class HardwareTests
    Implements IDisposable

    ''' <summary>
    ''' Plugs in boards 1, 2, 3 with these roles and lets FrmDelcom scan them. A card screen left
    ''' on by an earlier test is made inactive, so its person-detector tick writes to no board.
    ''' </summary>
    Friend Shared Function UseBoards(ParamArray roles As UInteger()) As List(Of DelcomHID.Board)
        ' The card screen is switched to its inactive state first, so its periodic person-detector
        ' check writes to none of the new boards and adds nothing to the Writes lists the tests
        ' compare.
        GalviRio.My.MyProject.Forms.frmCard.MyState = GalviRio.frmCard.States.c07_Inactive
        DelcomHID.Boards.Clear()
        ' Boards are added in the order the roles are given, so index 0 of the returned list is
        ' the first role; the tests pick boards by that position.
        For Each r In roles
            DelcomHID.Boards.Add(New DelcomHID.Board With {.Role = r})
        Next
        ' Start comes after the list is filled, so FrmDelcom's scan finds exactly these boards; an
        ' empty roles list leaves no board at all.
        GalviRio.My.MyProject.Forms.FrmDelcom.Start()
        Return DelcomHID.Boards
    End Function

    Private Shared Function Port1Writes(b As DelcomHID.Board) As UInteger()
        ' Element 1 of each recorded write is its port-1 value, and the array keeps write order,
        ' so a whole pulse sequence can be compared in one assertion.
        Return b.Writes.Select(Function(w) w(1)).ToArray()
    End Function

    ''' <summary>
    ''' xUnit disposes each test's class instance; clearing the boards and setting the default forms
    ''' to Nothing gives the next test fresh FrmDelcom and frmDelcomX7 instances.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        DelcomHID.Boards.Clear()
        GalviRio.My.MyProject.Forms.FrmDelcom = Nothing
        GalviRio.My.MyProject.Forms.frmDelcomX7 = Nothing
    End Sub

    <Fact>
    Public Sub OutputPin_and_InputPin_go_to_the_board_whose_jumpers_say_main_IO()
        Dim b = UseBoards(5, 6)
        GalviRio.IOmod.OutputPin(GalviRio.IOmod.IOpin.A3_ac_mag_side, True)
        ' Only the role-6 board's port 1 changes and the role-5 board records no write, so the pin
        ' was routed by role, not by position in the list.
        Assert.Equal(&HFBUI, b(1).Port1)
        Assert.Empty(b(0).Writes)
        Assert.True(GalviRio.IOmod.InputPin(GalviRio.IOmod.IOpin.C2_person_detector))
        ' Setting Low0 on that same board flips the detector reading, which shows the input is
        ' read from that board too.
        b(1).Low0 = 32
        Assert.False(GalviRio.IOmod.InputPin(GalviRio.IOmod.IOpin.C2_person_detector))
    End Sub

    ''' <summary>On that site's card screen the scanner motor stays on while the person detector sees someone.</summary>
    <Fact>
    Public Sub Person_detector_keeps_the_scanner_on_at_the_site_that_switches_it_off_when_nobody_is_there()
        UseBoards(6)
        Dim server = StartCardScreen()
        Try
            GalviRio.Master.Library = GalviRio.Master.Libraries.SynevelUnivBraridex
            GalviRio.IOmod.OutputPin(GalviRio.IOmod.IOpin.E0_motor_scanner_swing, True)
            ' The predicate never holds, so this only pumps messages for the whole span, letting
            ' the card screen's timers run before the output is checked.
            Pump(Function() False, 8)
            Assert.True(GalviRio.IOmod.GetLastOutputState(GalviRio.IOmod.IOpin.E0_motor_scanner_swing))
        Finally
            GalviRio.Master.Library = GalviRio.Master.Libraries.NotSet
            StopStandIn(server)
        End Try
    End Sub

    <Fact>
    Public Sub Desensitize_on_the_main_IO_board_holds_the_DC_coils_while_the_magnet_moves()
        Dim io = UseBoards(6)(0)
        GalviRio.IOmod.DesensitizeSide()
        ' With only the main I/O board present, the whole sequence has been written by the time
        ' DesensitizeSide returns.
        Assert.Equal({&HEFUI, &HAFUI, &HEFUI, &HFFUI}, Port1Writes(io))
        io.Writes.Clear()
        GalviRio.IOmod.DesensitizeBoth()
        Assert.Equal({&H7FUI, &H6FUI, &H2FUI, &H6FUI, &HEFUI, &HFFUI}, Port1Writes(io))
    End Sub

    <Fact>
    Public Sub Desensitize_on_the_X7_board_runs_each_magnet_sequence_at_its_own_pace()
        Dim x7form = GalviRio.My.MyProject.Forms.frmDelcomX7
        GalviRio.Opt.Desensitizer.ShortSequence = False
        Dim x7 = UseBoards(6, 5)(1)
        GalviRio.IOmod.DesensitizeSide()
        ' On the X7 board the sequence is paced by tmrPulse at 50 ms a step, so the writes are
        ' complete only once the timer has stopped.
        Assert.Equal(50, x7form.tmrPulse.Interval)
        Assert.True(Pump(Function() Not x7form.tmrPulse.Enabled, 30))
        Assert.True(x7form.SequenceDone)
        ' With ShortSequence off the side sequence is 20 writes; the sequence for both sides below
        ' is 24.
        Assert.Equal({&HFEUI, &HFDUI, &HFBUI, &HF7UI, &HFEUI, &HFDUI, &HFBUI, &HF7UI, &HFEUI, &HFDUI, &HFBUI, &HF7UI,
                      &HFEUI, &HFDUI, &HFBUI, &HF7UI, &HFEUI, &HFDUI, &HFFUI, &HFFUI}, Port1Writes(x7))
        x7.Writes.Clear()
        GalviRio.IOmod.DesensitizeBoth()
        Assert.Equal(50, x7form.tmrPulse.Interval)
        Assert.True(Pump(Function() Not x7form.tmrPulse.Enabled, 30))
        Assert.Equal({&HEFUI, &HDFUI, &HBFUI, &HFEUI, &HFDUI, &HFBUI, &HF7UI, &HEFUI, &HDFUI, &HBFUI, &HFEUI, &HFDUI, &HFBUI, &HF7UI,
                      &HEFUI, &HDFUI, &HBFUI, &HFEUI, &HFFUI, &HFDUI, &HFBUI, &HF7UI, &HFFUI, &HFFUI}, Port1Writes(x7))
        ' The board at index 0 gets none of the pulses while an X7 board takes them.
        Assert.Empty(DelcomHID.Boards(0).Writes)
    End Sub

    <Fact>
    Public Sub Case_opener_board_takes_the_LED_and_reports_its_photo_eye()
        Dim b = UseBoards(6, 7)
        GalviRio.IOmod.OutputPin(GalviRio.IOmod.IOpin.C6_led, True)
        ' The LED pin goes only to the role-7 board.
        Assert.Equal(1UI, b(1).Port1)
        Assert.Empty(b(0).Writes)
        Assert.True(GalviRio.IOmod.InputPin(GalviRio.IOmod.IOpin.C7))
        b(1).Low0 = 8
        Assert.False(GalviRio.IOmod.InputPin(GalviRio.IOmod.IOpin.C7))
    End Sub

    <Fact>
    Public Sub Tray_sensor_is_read_from_the_X7D_board()
        ' No roles means no boards, so the tray sensor reports DataNotAvailable.
        UseBoards()
        Assert.Equal(GalviRio.IOmod.TraySensorStatus.DataNotAvailable, GalviRio.IOmod.X7D_TraySensor())
        Dim x7d = UseBoards(3)(0)
        Assert.Equal(GalviRio.IOmod.TraySensorStatus.NoItemPresent, GalviRio.IOmod.X7D_TraySensor())
        ' Setting Low0 to 128 on the role-3 board changes the reading to ItemPresent.
        x7d.Low0 = 128
        Assert.Equal(GalviRio.IOmod.TraySensorStatus.ItemPresent, GalviRio.IOmod.X7D_TraySensor())
    End Sub
End Class
