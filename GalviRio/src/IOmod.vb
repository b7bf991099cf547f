''' <summary>
''' Routes digital and analog I/O for the station's magnets, magnet mover motor, locks, LED and
''' sensors to whichever interface is found. It checks the FrmDelcom case opener, main I/O, X7 and
''' X7D flags before falling back to DLPmod. Outputs sent through OutputPin are recorded so that
''' GetLastOutputState can report them and RestoreLastOutputState can replay them. Reads go through
''' InputPin and InputAll, which set DeviceOnline after each read; InputAll also closes and reopens
''' the DLPmod link when a read fails. The sensitize and desensitize routines build timed pulse
''' sequences from these calls and MoveMagnet.
''' </summary>
Module IOmod

    Public Const CFAIL As Integer = -1
    ''' <summary>
    ''' True while a DLPmod connection is open. Open sets it and CloseIO clears it, and most
    ''' routines here check it to decide whether the DLPmod path can be used.
    ''' </summary>
    Public Open_DLPdesign As Boolean = False
    ''' <summary>
    ''' Set by Open. It ends True only when the ILS option asks for hardware but no DLPmod device
    ''' could be opened.
    ''' </summary>
    Public StandAlone As Boolean = True

    Public Inches As Decimal = Nothing
    Public Millimeters As Decimal = Nothing

    'Channels
    Public Enum Outnum As Integer
        A2 = 1
        A3 = 2
        A4 = 3
        A5 = 4
        E0 = 5
        B0 = 6
        B4 = 7
        B5 = 8
    End Enum
    'Pins
    Public Enum IOpin As Integer
        ''' <summary>
        ''' Values step by one within each port letter, and each letter starts on a multiple of
        ''' eight: A at 40, B at 48, C at 56 and E at 72. For example, C3_lock1 is 56 + 3 = 59.
        ''' </summary>
        A0 = 40
        A1_PowerMonitor = 41
        A2_Future = 42
        A3_ac_mag_side = 43
        A4_dc_mag_side = 44
        A5_motor_magmover = 45
        B0_ultrasonic_trigger = 48
        B1 = 49
        B2 = 50
        B3 = 51
        B4_ac_mag_bottom = 52
        B5_dc_mag_bottom = 53
        B6 = 54
        B7 = 55
        C0_end_of_travel_front = 56
        C1_end_of_travel_rear = 57
        C2_person_detector = 58
        C3_lock1 = 59
        C4_lock2 = 60
        C5 = 61
        C6_led = 62
        C7 = 63
        E0_motor_scanner_swing = 72
        E1 = 73
        E2 = 74
        E3 = 75
        E4 = 76
        E5 = 77
        E6 = 78
        E7 = 79
    End Enum

    ''' <summary>
    ''' Returned by X7D_TraySensor; DataNotAvailable means no X7D board is present.
    ''' </summary>
    Public Enum TraySensorStatus As Integer
        ItemPresent = 0
        NoItemPresent = 1
        DataNotAvailable = 2
    End Enum

    ''' <summary>
    ''' Returned by X7D_PowerReady; DataNotAvailable means no X7D board is present.
    ''' </summary>
    Public Enum PowerReadyStatus As Integer
        Ready = 0
        NotReady = 1
        DataNotAvailable = 2
    End Enum

    Public NoInterrupts As Boolean = False
    Public IO_Buffer_output(0 To 20) As Boolean
    ''' <summary>
    ''' Holds the last value requested through OutputPin for each of the eleven tracked outputs.
    ''' GetLastOutputState reads these and RestoreLastOutputState replays them.
    ''' </summary>
    Private A2_LastState As Boolean = False
    Private A3_LastState As Boolean = False
    Private A4_LastState As Boolean = False
    Private A5_LastState As Boolean = False
    Private B0_LastState As Boolean = False
    Private B4_LastState As Boolean = False
    Private B5_LastState As Boolean = False
    Private E0_LastState As Boolean = False
    Private C3_LastState As Boolean = False 'Added 12/11/13
    Private C4_LastState As Boolean = False 'Added 12/11/13
    Private C6_LastState As Boolean = False 'Added 3/11/14
    ''' <summary>
    ''' InputPin and InputAll set this after every read, based on whether the read succeeded; output
    ''' calls never change it.
    ''' </summary>
    Public Property DeviceOnline() As Boolean
        Get
            Return _DeviceOnline
        End Get
        Set(ByVal value As Boolean)
            _DeviceOnline = value
            'To facilitate DLP monitoring of DeviceOnline, we need a link from here, so 'raise flag' is set.
            If value = False Then
                value = value
            End If
        End Set
    End Property
    Public _DeviceOnline As Boolean = False
    ''' <summary>
    ''' The state is recorded before sending, so the saved value changes even when no board is
    ''' present and the write goes nowhere. The write goes to the case opener LED for C6 when that
    ''' unit exists, otherwise to the main FrmDelcom I/O, otherwise to DLPmod when it is open.
    ''' </summary>
    Public Sub OutputPin(ByVal Pin As IOmod.IOpin, ByVal OnOff As Boolean)
        Call SaveLastOutputState(Pin, OnOff)
        '*******************************************************************
        'The scanner swing control IO does not go through the normal 
        'conveyor control...  ensure it also still does happen here...
        If Pin = IOmod.IOpin.E0_motor_scanner_swing Then
            Call frmNet.ScannerSwing(OnOff)
        End If
        '*******************************************************************
        If (Pin = IOmod.IOpin.C6_led) AndAlso (FrmDelcom.DelcomCaseOpenerPresent) Then
            Call FrmDelcom.CaseOpenerLED(OnOff)
        ElseIf FrmDelcom.DelcomMainIOpresent Then
            Call FrmDelcom.OutputPin(Pin, OnOff)
        ElseIf Open_DLPdesign Then
            Call DLPmod.DlpOutputPin(Pin, OnOff)
        End If
    End Sub
    ''' <summary>
    ''' The pin list here matches GetLastOutputState, RestoreLastOutputState and OutputAllOff. A pin
    ''' added to one list and not the others will not round-trip.
    ''' </summary>
    Private Sub SaveLastOutputState(ByVal Pin As IOmod.IOpin, ByVal OnOff As Boolean)
        'Saves the last output state(s) so that they can be restored after an interupt.
        Select Case Pin
            Case IOmod.IOpin.A2_Future
                A2_LastState = OnOff
            Case IOmod.IOpin.A3_ac_mag_side
                A3_LastState = OnOff
            Case IOmod.IOpin.A4_dc_mag_side
                A4_LastState = OnOff
            Case IOmod.IOpin.A5_motor_magmover
                A5_LastState = OnOff
            Case IOmod.IOpin.B0_ultrasonic_trigger
                B0_LastState = OnOff
            Case IOmod.IOpin.B4_ac_mag_bottom
                B4_LastState = OnOff
            Case IOmod.IOpin.B5_dc_mag_bottom
                B5_LastState = OnOff
            Case IOmod.IOpin.E0_motor_scanner_swing
                E0_LastState = OnOff
            Case IOmod.IOpin.C3_lock1
                C3_LastState = OnOff
            Case IOmod.IOpin.C4_lock2
                C4_LastState = OnOff
            Case IOmod.IOpin.C6_led
                C6_LastState = OnOff
            Case Else
                'We aren't saving or restoring anything else.
        End Select
    End Sub
    ''' <summary>
    ''' Pins without a stored state fall through the Select and return the Boolean default, False.
    ''' Read this before calling OutputAllOff, because that call overwrites every stored state with
    ''' False.
    ''' </summary>
    Public Function GetLastOutputState(ByVal Pin As IOmod.IOpin) As Boolean
        'Used to get the last output state(s).  Needed, for example, to turn off the correct magnet after a desense or 
        'sense event which may have been interrupted by a 'No Sale' condition or system error.
        'Assumption is that the 'No Sale' or error process calls 'RestoreLastOutputState'
        Select Case Pin
            Case IOmod.IOpin.A2_Future
                Return A2_LastState
            Case IOmod.IOpin.A3_ac_mag_side
                Return A3_LastState
            Case IOmod.IOpin.A4_dc_mag_side
                Return A4_LastState
            Case IOmod.IOpin.A5_motor_magmover
                Return A5_LastState
            Case IOmod.IOpin.B0_ultrasonic_trigger
                Return B0_LastState
            Case IOmod.IOpin.B4_ac_mag_bottom
                Return B4_LastState
            Case IOmod.IOpin.B5_dc_mag_bottom
                Return B5_LastState
            Case IOmod.IOpin.E0_motor_scanner_swing
                Return E0_LastState
            Case IOmod.IOpin.C3_lock1
                Return C3_LastState
            Case IOmod.IOpin.C4_lock2
                Return C4_LastState
            Case IOmod.IOpin.C6_led
                Return C6_LastState
            Case Else
                'We aren't saving or restoring anything else.
        End Select
    End Function
    ''' <summary>
    ''' Writes the saved states straight into DLPmod without going through OutputPin, so the stored
    ''' values stay as they are. Nothing is sent when DLPmod is closed, including on FrmDelcom
    ''' boards.
    ''' </summary>
    Public Sub RestoreLastOutputState()
        'Restores last output state after an interupt, or whatever...
        If (Open_DLPdesign = True) Then
            DLPmod.DlpOutputPin(DLPmod.IOpin.A2, A2_LastState)
            DLPmod.DlpOutputPin(DLPmod.IOpin.A3, A3_LastState)
            DLPmod.DlpOutputPin(DLPmod.IOpin.A4, A4_LastState)
            DLPmod.DlpOutputPin(DLPmod.IOpin.A5, A5_LastState)
            DLPmod.DlpOutputPin(DLPmod.IOpin.B0, B0_LastState)
            DLPmod.DlpOutputPin(DLPmod.IOpin.B4, B4_LastState)
            DLPmod.DlpOutputPin(DLPmod.IOpin.B5, B5_LastState)
            DLPmod.DlpOutputPin(IOmod.IOpin.E0_motor_scanner_swing, E0_LastState)
            DLPmod.DlpOutputPin(DLPmod.IOpin.C3, C3_LastState)
            DLPmod.DlpOutputPin(DLPmod.IOpin.C4, C4_LastState)
            DLPmod.DlpOutputPin(DLPmod.IOpin.C6, C6_LastState)
        End If
    End Sub
    ''' <summary>
    ''' Each call goes through OutputPin, so every stored state becomes False. A
    ''' RestoreLastOutputState afterwards therefore keeps all eleven outputs off.
    ''' </summary>
    Public Sub OutputAllOff()
        OutputPin(IOmod.IOpin.A2_Future, False)
        OutputPin(IOmod.IOpin.A3_ac_mag_side, False)
        OutputPin(IOmod.IOpin.A4_dc_mag_side, False)
        OutputPin(IOmod.IOpin.A5_motor_magmover, False)
        OutputPin(IOmod.IOpin.B0_ultrasonic_trigger, False)
        OutputPin(IOmod.IOpin.B4_ac_mag_bottom, False)
        OutputPin(IOmod.IOpin.B5_dc_mag_bottom, False)
        OutputPin(IOmod.IOpin.E0_motor_scanner_swing, False)
        OutputPin(IOmod.IOpin.C3_lock1, False)
        OutputPin(IOmod.IOpin.C4_lock2, False)
        OutputPin(IOmod.IOpin.C6_led, False)
    End Sub
    ''' <summary>
    ''' Checks sources in this order: C7 from the case opener photo eye when that unit exists, then
    ''' main FrmDelcom I/O, then X7, then X7D, then DLPmod. Success is True on every FrmDelcom path;
    ''' on the DLPmod path DlpInputPin sets it. Success then becomes DeviceOnline.
    ''' </summary>
    Public Function InputPin(ByVal Pin As IOmod.IOpin) As Boolean

        Dim Value As Boolean = False
        Dim Success As Boolean = False


        ' This branch returns early, so it sets DeviceOnline here instead of at the common update
        ' at the end.
        If (Pin = IOmod.IOpin.C7) AndAlso _
            (FrmDelcom.DelcomCaseOpenerPresent) Then
            Success = True  'insures if we got here the system is online
            DeviceOnline = Success
            Value = FrmDelcom.CaseOpenerPhotoEye()
            Return Value 'RETURN!
        ElseIf FrmDelcom.DelcomMainIOpresent Then     'need to add variable DeviceOnline to slf too
            Value = FrmDelcom.InputPin(Pin)
            Success = True
        ElseIf FrmDelcom.DelcomX7present Then
            Success = True
            If Pin = IOmod.IOpin.C2_person_detector Then
                Value = FrmDelcom.ReadX7pins(FrmDelcom.MyInputPins.P05_PersonDetector)
            Else
                Value = False
            End If
        ElseIf FrmDelcom.DelcomX7Dpresent Then
            Success = True
            If Pin = IOmod.IOpin.C2_person_detector Then
                Value = FrmDelcom.ReadX7Dpins(FrmDelcom.X7DInputPins.P05_PersonDetector)
            Else
                Value = False
            End If
        Else
            ' Success is passed by reference and set by DlpInputPin.
            Value = DLPmod.DlpInputPin(Pin, Success)
        End If
        'Has to account for the device not being online??
        If Not Success Then
            Success = Success
        End If
        DeviceOnline = Success

        Return Value
    End Function

    ''' <summary>
    ''' Read like X7D_PowerReady: the X7D pin is active low, a False read means an item is present.
    ''' </summary>
    Public Function X7D_TraySensor() As TraySensorStatus
        ' Starts as DataNotAvailable, which stays the result when no X7D board is present.
        X7D_TraySensor = TraySensorStatus.DataNotAvailable
        If FrmDelcom.DelcomX7Dpresent Then
            If Not FrmDelcom.ReadX7Dpins(FrmDelcom.X7DInputPins.P07_TraySensor) Then
                X7D_TraySensor = TraySensorStatus.ItemPresent
            Else
                X7D_TraySensor = TraySensorStatus.NoItemPresent
            End If
        End If
    End Function

    ''' <summary>
    ''' Uses the same active-low reading as the tray sensor, so a False pin means Ready. Without an
    ''' X7D board the result is DataNotAvailable.
    ''' </summary>
    Public Function X7D_PowerReady() As PowerReadyStatus
        X7D_PowerReady = PowerReadyStatus.DataNotAvailable
        If FrmDelcom.DelcomX7Dpresent Then
            If Not FrmDelcom.ReadX7Dpins(FrmDelcom.X7DInputPins.P06_PowerReady) Then
                X7D_PowerReady = PowerReadyStatus.Ready
            Else
                X7D_PowerReady = PowerReadyStatus.NotReady
            End If
        Else
            X7D_PowerReady = PowerReadyStatus.DataNotAvailable
        End If
    End Function

    ''' <summary>
    ''' Packs the inputs into a bit mask: 1 front end of travel, 2 rear end of travel, 4 person
    ''' detector, &amp;H20 C5, &amp;H80 C7 photo eye. For example, front end of travel plus person
    ''' detector gives 1 Or 4 = 5. X7 and X7D boards set only bit 4. A failed read closes and
    ''' reopens the link and returns 0, dropping any bits already gathered.
    ''' </summary>
    Public Function InputAll() As Integer
        Dim Value As Boolean
        Dim Result As Integer = 0
        Dim Success As Boolean = False
        If FrmDelcom.DelcomMainIOpresent Then
            Success = True  'helps determine if system is on line
            Value = FrmDelcom.InputPin(FrmDelcom.OldIOpin.C0_end_of_travel_front)
            If Value Then Result = Result Or 1
            If Success Then
                Value = FrmDelcom.InputPin(FrmDelcom.OldIOpin.C1_end_of_travel_rear)
                If Value Then Result = Result Or 2
                If Success Then
                    Value = FrmDelcom.InputPin(FrmDelcom.OldIOpin.C2_person_detector)
                    If Value Then Result = Result Or 4
                    If Success Then
                        Value = FrmDelcom.InputPin(FrmDelcom.OldIOpin.C5)
                        If Value Then Result = Result Or &H20
                        If Success Then
                            ' When a case opener unit exists, its photo eye is read in place of
                            ' the main I/O C7 pin.
                            If FrmDelcom.DelcomCaseOpenerPresent Then
                                Value = FrmDelcom.CaseOpenerPhotoEye()
                            Else
                                Value = FrmDelcom.InputPin(FrmDelcom.OldIOpin.C7_CaseOpener_PhotoEye)
                            End If
                            If Value Then Result = Result Or &H80
                        End If
                    End If
                End If
            End If
        ElseIf FrmDelcom.DelcomX7present Then
            Success = True
            Value = FrmDelcom.ReadX7pins(FrmDelcom.MyInputPins.P05_PersonDetector)
            If Value Then Result = Result Or 4
        ElseIf FrmDelcom.DelcomX7Dpresent Then
            Success = True
            Value = FrmDelcom.ReadX7Dpins(FrmDelcom.X7DInputPins.P05_PersonDetector)
            If Value Then Result = Result Or 4
        Else
            ' Each DlpInputPin call updates Success by reference, and the nested Ifs skip the
            ' remaining reads once one read fails.
            Value = DLPmod.DlpInputPin(DLPmod.IOpin.C0, Success)
            If Value Then Result = Result Or 1
            If Success Then
                Value = DLPmod.DlpInputPin(DLPmod.IOpin.C1, Success)
                If Value Then Result = Result Or 2
                If Success Then
                    Value = DLPmod.DlpInputPin(DLPmod.IOpin.C2, Success)
                    If Value Then Result = Result Or 4
                    If Success Then
                        Value = DLPmod.DlpInputPin(DLPmod.IOpin.C5, Success)
                        If Value Then Result = Result Or &H20
                        If Success Then
                            If FrmDelcom.DelcomCaseOpenerPresent Then
                                Value = FrmDelcom.CaseOpenerPhotoEye
                                If Value Then Result = Result Or &H80
                            Else
                                Value = DLPmod.DlpInputPin(DLPmod.IOpin.C7, Success)
                                If Value Then Result = Result Or &H80
                            End If
                        End If
                    End If
                End If
            End If
        End If
        'Verify that the device is still online
        If Not Success Then
            ' CloseIO clears Open_DLPdesign, so Open really retries DlpOpen instead of keeping the
            ' old flag.
            CloseIO()
            Open()
        End If
        DeviceOnline = Success
        If Not Success Then
            Return 0
        Else
            Return (Result)
        End If
    End Function

    ''' <summary>
    ''' Main FrmDelcom I/O gives no analog reading here. Channel is ignored, and the result is 400
    ''' when the A1 power monitor pin reads True, otherwise 0. With no board at all the result is 0.
    ''' </summary>
    Public Function AnalogInput(ByVal Channel As Integer) As Integer
        If FrmDelcom.DelcomMainIOpresent Then
            Dim V As Integer = 0
            If InputPin(IOmod.IOpin.A1_PowerMonitor) Then V = 400
            Return (V)
        ElseIf Open_DLPdesign Then
            Return (DLPmod.DlpAnalog(Channel))
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Calls DlpOpen only when the link is not already open, so a second call keeps the existing
    ''' link. Returns whether DLPmod is open.
    ''' </summary>
    Public Function Open() As Boolean
        If Not Open_DLPdesign Then Open_DLPdesign = DLPmod.DlpOpen()
        If Open_DLPdesign Then
            StandAlone = False
            Return (True)
        Else
            If Not Opt.Options.ILS = Opt.Options.ILStypes.None Then   'they want the hardware
                StandAlone = True           '...but we could not find it.
            Else                            'We were NOT supposed to have the hardware.
                StandAlone = False
            End If
            Return (False)
        End If
    End Function

    ''' <summary>
    ''' Always returns True and leaves Open_DLPdesign False, even when no link was open.
    ''' </summary>
    Public Function CloseIO() As Boolean
        If Open_DLPdesign Then DLPmod.DlpClose()
        Open_DLPdesign = False
        Return (True)
    End Function

    ''' <summary>
    ''' X7D and X7 boards run their own desense routine and return. With main I/O or DLPmod, the DC
    ''' side magnet is pulsed: 100 ms lead delay, magnet on, 100 ms, mover run, 100 ms, magnet off.
    ''' The call therefore blocks for at least 300 ms plus the mover time. With no board it does
    ''' nothing.
    ''' </summary>
    Public Sub DesensitizeSide()
        If FrmDelcom.DelcomX7Dpresent Then
            Call FrmDelcom.X7D_Desense()
            Exit Sub
        ElseIf FrmDelcom.DelcomX7present Then
            frmDelcomX7.DesenseSide()
            Exit Sub
        ElseIf FrmDelcom.DelcomMainIOpresent OrElse _
                Open_DLPdesign Then
            IOmod.delay(100)
            OutputPin(IOmod.IOpin.A4_dc_mag_side, True)
            Threading.Thread.Sleep(100)
            ' For one specific ComputerID the magnet is energized with the same timing, but the
            ' mover step is skipped.
            If ComputerID.ToUpper = "3SW9Z51" Then
                'Do not move the magnet
            Else
                Call MoveMagnet()
            End If
            Threading.Thread.Sleep(100)
            OutputPin(IOmod.IOpin.A4_dc_mag_side, False)
        End If
    End Sub

    ''' <summary>
    ''' There is no X7D branch, so an X7D-only setup does nothing here. Otherwise this follows the
    ''' DesensitizeSide sequence using the DC bottom magnet.
    ''' </summary>
    Public Sub DesensitizeBottom()
        If FrmDelcom.DelcomX7present Then
            frmDelcomX7.DesenseBottom()
            Exit Sub
        ElseIf FrmDelcom.DelcomMainIOpresent OrElse _
                  Open_DLPdesign Then
            IOmod.delay(100)
            OutputPin(IOmod.IOpin.B5_dc_mag_bottom, True)
            Threading.Thread.Sleep(100)
            If ComputerID.ToUpper = "3SW9Z51" Then
                'Do not move the magnet?
            Else
                Call MoveMagnet()
            End If
            Threading.Thread.Sleep(100)
            OutputPin(IOmod.IOpin.B5_dc_mag_bottom, False)
        End If
    End Sub

    ''' <summary>
    ''' Both DC magnets switch on together and off together, so one mover pass covers both. X7D uses
    ''' the same X7D_Desense call as DesensitizeSide.
    ''' </summary>
    Public Sub DesensitizeBoth()
        If FrmDelcom.DelcomX7Dpresent Then
            Call FrmDelcom.X7D_Desense()
            Exit Sub
        ElseIf FrmDelcom.DelcomX7present Then
            frmDelcomX7.DesenseBoth()
            Exit Sub
        ElseIf FrmDelcom.DelcomMainIOpresent OrElse _
                    Open_DLPdesign Then
            IOmod.delay(100)
            OutputPin(IOmod.IOpin.B5_dc_mag_bottom, True)
            OutputPin(IOmod.IOpin.A4_dc_mag_side, True)
            Threading.Thread.Sleep(100)
            If ComputerID.ToUpper = "3SW9Z51" Then
                'Do not move the magnet
            Else
                Call MoveMagnet()
            End If
            Threading.Thread.Sleep(100)
            OutputPin(IOmod.IOpin.B5_dc_mag_bottom, False)
            OutputPin(IOmod.IOpin.A4_dc_mag_side, False)
        End If
    End Sub

    ''' <summary>
    ''' Pulses the AC side magnet with a 200 ms lead delay instead of 100 ms. There is no X7 or X7D
    ''' branch.
    ''' </summary>
    Public Sub SensitizeSide()
        If FrmDelcom.DelcomMainIOpresent OrElse _
                Open_DLPdesign Then
            IOmod.delay(200)
            OutputPin(IOmod.IOpin.A3_ac_mag_side, True)
            Threading.Thread.Sleep(100)
            Call MoveMagnet()
            Threading.Thread.Sleep(100)
            OutputPin(IOmod.IOpin.A3_ac_mag_side, False)
        End If
    End Sub

    ''' <summary>
    ''' Does the same as SensitizeSide, with the same timing, but uses the AC bottom magnet.
    ''' </summary>
    Public Sub SensitizeBottom()
        If FrmDelcom.DelcomMainIOpresent OrElse _
                Open_DLPdesign Then
            IOmod.delay(200)
            OutputPin(IOmod.IOpin.B4_ac_mag_bottom, True)
            Threading.Thread.Sleep(100)
            Call MoveMagnet()
            Threading.Thread.Sleep(100)
            OutputPin(IOmod.IOpin.B4_ac_mag_bottom, False)
        End If
    End Sub

    ''' <summary>
    ''' Runs the mover motor on A5, then waits 600 ms on main I/O or 400 ms on DLPmod. It then polls
    ''' InputAll every 30 ms for up to about one second, until either end-of-travel bit (mask 3) is
    ''' set. Finally it waits 100 ms and stops the motor. On main I/O the worst case is roughly 600
    ''' + 1000 + 100 ms of blocking.
    ''' </summary>
    Public Sub MoveMagnet()
        If FrmDelcom.DelcomMainIOpresent OrElse _
               Open_DLPdesign Then
            Dim MaxTime As Date

            OutputPin(IOmod.IOpin.A5_motor_magmover, True)
            If FrmDelcom.DelcomMainIOpresent Then
                Threading.Thread.Sleep(600)
            Else
                Threading.Thread.Sleep(400)
            End If
            MaxTime = Now.AddSeconds(1)
            Do
                Threading.Thread.Sleep(30)
                ' Each poll goes through InputAll, so a failed DLPmod read here also updates
                ' DeviceOnline and triggers a reconnect. That read returns 0, and polling
                ' continues until the deadline.
                If (IOmod.InputAll() And 3) > 0 Then Exit Do
            Loop While (Now.Ticks <= MaxTime.Ticks)
            Threading.Thread.Sleep(100)
            OutputPin(IOmod.IOpin.A5_motor_magmover, False)
        End If
    End Sub

    ''' <summary>
    ''' Blocks the calling thread. CInt rounds fractional milliseconds, so 100.6 becomes 101.
    ''' </summary>
    Public Sub delay(ByVal ms As Double)
        Threading.Thread.Sleep(CInt(ms))
    End Sub

    'Reset Enabled port utilized during a maglock lock (pins C3 or C4) to return so it does not remain enabled, thereby: 
    '1) The power supply cycles between maglock lock high voltage settings & AC mag levels
    '2) Hopefully it does not burn up the power supply
    Public Sub CyclePort()
        ' Calls DLPmod directly without checking Open_DLPdesign.
        Call DLPmod.DlpCyclePort()
    End Sub

End Module
