' Drives up to three HID I/O boards through three DelcomHID handles and shows their port values on
' the form. Open opens the first, second and third attached board, reads port 0 of each, and gives
' the board a role (case opener, main IO, X7 or X7D) from that value's low three bits. The role
' fields then send every later role-based read or write to the handle holding that role. Values
' read are kept in shared public fields, which the role readers consult right after each refresh.
' A timer polls the case-opener photo-eye and reruns Open about every five seconds, so boards can
' come and go without a restart.
Imports System.Threading

Imports HIDIOWINCS
Public Class FrmDelcom
    ''' <summary>
    ''' Delcom0 is opened as the first attached board, Delcom1 as the second and Delcom2 as the
    ''' third (see Open).
    ''' </summary>
    Dim Delcom0 As New HIDIOWINCS.DelcomHID()
    Dim Delcom1 As New HIDIOWINCS.DelcomHID()
    Dim Delcom2 As New HIDIOWINCS.DelcomHID()

    Private Sub BtnDelcom0ReadPorts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelcom0ReadPorts.Click
        ReadDev0()

    End Sub

    ''' <summary>
    ''' Latest port values read from each handle. ReadDevN, InputPin, ReadX7pins and ReadX7Dpins
    ''' refresh them and then read them at once; CaseOpenerPhotoEye tests them after calling
    ''' ReadDevN.
    ''' </summary>
    Public D0_Port0, D0_Port1 As UInt32
    Public D1_Port0, D1_Port1 As UInt32
    Public D2_Port0, D2_Port1 As UInt32
    ''' <summary>
    ''' Returns False without touching the form when handle 0 was not opened by the last Open.
    ''' Otherwise a nonzero ReadPorts result counts as failure: only the port 0 box shows Error, and
    ''' the port 1 box keeps its earlier text. Open relies on the True result to decide whether to
    ''' classify the board.
    ''' </summary>
    Public Function ReadDev0() As Boolean
        Dim status = False

        If Open0 = False Then Return False
        If Delcom0.ReadPorts(D0_Port0, D0_Port1) > 0 Then
            txtDelcom0ReadPort0.Text = "Error"
            status = False
        Else
            txtDelcom0ReadPort0.Text = D0_Port0.ToString()
            txtDelcom0ReadPort1.Text = D0_Port1.ToString()
            status = True
        End If
        Return status
    End Function
    ''' <summary>
    ''' Same steps as ReadDev0, for the second handle and its text boxes.
    ''' </summary>
    Public Function ReadDev1() As Boolean
        Dim status = False
        If Open1 = False Then Return False

        If Delcom1.ReadPorts(D1_Port0, D1_Port1) > 0 Then
            txtDelcom1Read0.Text = "Error"
            status = False
        Else
            txtDelcom1Read0.Text = D1_Port0.ToString()
            txtDelcom1Read1.Text = D1_Port1.ToString()
            status = True
        End If
        Return status
    End Function
    ''' <summary>
    ''' Same steps as ReadDev0, for the third handle and its text boxes.
    ''' </summary>
    Public Function ReadDev2() As Boolean
        Dim status = False
        If Open2 = False Then Return False
        If Delcom2.ReadPorts(D2_Port0, D2_Port1) > 0 Then
            txtDelcom2Read0.Text = "Error"
            status = False
        Else
            txtDelcom2Read0.Text = D2_Port0.ToString()
            txtDelcom2Read1.Text = D2_Port1.ToString()
            status = True
        End If
        Return status
    End Function

    Private Sub BtnDelcom0WritePorts_WritePorts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelcom0WritePorts.Click

        ' Convert.ToByte throws FormatException or OverflowException for text that is not a whole
        ' number from 0 to 255. This handler catches it, shows Error and writes nothing.
        Dim port0, port1 As UInt32
        Try
            port0 = Convert.ToByte(txtDelcom0writePort0.Text)
            port1 = Convert.ToByte(txtDelcom0WritePort1.Text)
        Catch ex As FormatException
            txtDelcom0writePort0.Text = "Error"
            Return
        Catch ex As OverflowException
            txtDelcom0writePort0.Text = "Error"
            Return
        End Try

        ' A nonzero WritePorts result is treated as failure; the first argument is port 0 and the
        ' second is port 1.
        If (Delcom0.WritePorts(port0, port1)) > 0 Then
            txtDelcom0writePort0.Text = "Error"
        End If

    End Sub
    ''' <summary>
    ''' Unlike the board 0 handler, a non-numeric or out-of-range entry raises FormatException or
    ''' OverflowException out of this handler, before WritePorts is reached.
    ''' </summary>
    Private Sub BtnDelcom1Writeports_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelcom1Writeports.Click


        Dim port0 As UInt32 = Convert.ToByte(txtDelcom1Write0.Text)
        Dim port1 As UInt32 = Convert.ToByte(txtDelcom1Write1.Text)

        If (Delcom1.WritePorts(port0, port1)) > 0 Then
            txtDelcom1Write0.Text = "Error"
        End If

    End Sub
    Private Sub BtnDelcom2Writeports_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelcom2Writeports.Click

        Dim port0 As UInt32 = Convert.ToByte(txtDelcom2Write0.Text)
        Dim port1 As UInt32 = Convert.ToByte(txtDelcom2Write1.Text)

        If (Delcom2.WritePorts(port0, port1)) > 0 Then
            txtDelcom2Write0.Text = "Error"
        End If

    End Sub
    Private Sub BtnDelcom1Readports_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelcom1Readports.Click
        ReadDev1()

    End Sub
    Private Sub BtnDelcom2Readports_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelcom2Readports.Click
        ReadDev2()

    End Sub
    ''' <summary>
    ''' Records which handle holds a role; None (0) means no board reported that role on the last
    ''' Open.
    ''' </summary>
    Public Enum DelcomDevices
        None = 0
        Dev0
        Dev1
        Dev2
    End Enum

    ''' <summary>
    ''' Public mirrors of the status fields below. Open sets a flag when a board reports the role
    ''' and clears it when none did.
    ''' </summary>
    Public DelcomCaseOpenerPresent As Boolean = False
    Public DelcomMainIOpresent As Boolean = False
    Public DelcomX7present As Boolean = False
    Public DelcomX7Dpresent As Boolean = False
    Dim DelcomCaseOpenerStatus As DelcomDevices = DelcomDevices.None
    Dim DelcomIOstatus As DelcomDevices = DelcomDevices.None
    Dim DelcomX7status As DelcomDevices = DelcomDevices.None
    Dim DelcomX7Dstatus As DelcomDevices = DelcomDevices.None

    ''' <summary>
    ''' Shows the form only when asked, then runs device detection either way.
    ''' </summary>
    Public Sub Start(Optional ByVal Show_me As Boolean = False)
        If Show_me = True Then Me.Show()
        Open()

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Set only by Open; the ReadDevN functions refuse to read while their flag is False.
    ''' </summary>
    Private Open0 As Boolean = False
    Private Open1 As Boolean = False
    Private Open2 As Boolean = False
    ''' <summary>
    ''' Image of the main IO board's port 1, which OutputPin edits one bit at a time. The start
    ''' value 255 has every bit set, which is what OutputPin writes for every mapped pin switched
    ''' off.
    ''' </summary>
    Dim MainIO_LastWrite As UInt32 = 255
    ''' <summary>
    ''' Last values passed to WriteX7 and WriteX7D, stored even when no board holds that role.
    ''' </summary>
    Public WriteX7_LastVal As UInt32 = 255
    Public WriteX7D_LastVal As UInt32 = 255

    ''' <summary>
    ''' Reopens all three handles and rebuilds every role from scratch. The role fields are reset
    ''' before probing, so a board that stops answering loses its role on the next call.
    ''' </summary>
    Public Sub Open()
        Open0 = False
        Open1 = False
        Open2 = False


        ' OpenNthDevice returns 0 on success. Its index here starts at 1, so the first attached
        ' board goes to Delcom0.
        If Delcom0.OpenNthDevice(1) = 0 Then

            label_Device0Status.Text = "Device Status: Found"
            label_Delcom0Error.Text = Delcom0.GetDeviceName()
            Open0 = True
        Else
            label_Device0Status.Text = "Device Status: offine"
            label_Delcom0Error.Text = "Error: Unable to open device."
        End If

        If Delcom1.OpenNthDevice(2) = 0 Then

            label_Device1Status.Text = "Device Status: Found"
            label_Delcom1Error.Text = Delcom1.GetDeviceName()
            Open1 = True
        Else
            label_Device1Status.Text = "Device Status: offine"
            label_Delcom1Error.Text = "Error: Unable to open device."
        End If

        If Delcom2.OpenNthDevice(3) = 0 Then

            label_Device2Status.Text = "Device Status: Found"
            label_Delcom2Error.Text = Delcom2.GetDeviceName()
            Open2 = True
        Else
            label_Device2Status.Text = "Device Status: offine"
            label_Delcom2Error.Text = "Error: Unable to open device."
        End If

        DelcomCaseOpenerStatus = DelcomDevices.None
        DelcomIOstatus = DelcomDevices.None
        DelcomX7status = DelcomDevices.None
        DelcomX7Dstatus = DelcomDevices.None
        ' Each board is classified by the low three bits of its port 0. For example, 254 And 7 = 6
        ' marks the main IO board. Values other than 7, 6, 5 and 3 leave the board showing only
        ' Found. If two boards report the same code, the later handle overwrites the earlier one's
        ' role.
        If ReadDev0() = True Then
            Select Case (D0_Port0 And 7)
                Case 7   ' must be case opener the other two devices should be labeled 0
                    label_Device0Status.Text = "Device Status: Online/CaseOpener"
                    DelcomCaseOpenerStatus = DelcomDevices.Dev0
                    DelcomCaseOpenerPresent = True
                Case 6   'must be the main IO delcom
                    label_Device0Status.Text = "Device Status: Delcom Main IO"
                    DelcomIOstatus = DelcomDevices.Dev0
                    DelcomMainIOpresent = True
                    StandAlone = False
                    ' SetupPorts is called, with fixed values, only on a board identified as main
                    ' IO, and again on every Open that finds it.
                    Delcom0.SetupPorts(46, 247)
                Case 5
                    label_Device0Status.Text = "Device Status: Delcom X7"
                    DelcomX7status = DelcomDevices.Dev0
                    DelcomX7present = True
                Case 3
                    label_Device0Status.Text = "Device Status: Delcom X7D"
                    DelcomX7Dstatus = DelcomDevices.Dev0
                    DelcomX7Dpresent = True
            End Select
        End If
        If ReadDev1() = True Then
            Select Case (D1_Port0 And 7)
                Case 7   ' must be case opener the other two devices should be labeled 0
                    label_Device1Status.Text = "Device Status: Online/CaseOpener"
                    DelcomCaseOpenerStatus = DelcomDevices.Dev1
                    DelcomCaseOpenerPresent = True
                Case 6   'must be the main IO delcom
                    label_Device1Status.Text = "Device Status: Delcom Main IO"
                    DelcomIOstatus = DelcomDevices.Dev1
                    DelcomMainIOpresent = True
                    StandAlone = False
                    Delcom1.SetupPorts(46, 247)
                Case 5
                    label_Device1Status.Text = "Device Status: Delcom X7"
                    DelcomX7status = DelcomDevices.Dev1
                    DelcomX7present = True
                Case 3
                    label_Device1Status.Text = "Device Status: Delcom X7D"
                    DelcomX7Dstatus = DelcomDevices.Dev1
                    DelcomX7Dpresent = True

            End Select
        End If

        If ReadDev2() = True Then
            Select Case (D2_Port0 And 7)
                Case 7   ' must be case opener the other two devices should be labeled 0
                    label_Device2Status.Text = "Device Status: Online/CaseOpener"
                    DelcomCaseOpenerStatus = DelcomDevices.Dev2
                    DelcomCaseOpenerPresent = True
                Case 6   'must be the main IO delcom
                    label_Device2Status.Text = "Device Status: Delcom Main IO"
                    DelcomIOstatus = DelcomDevices.Dev2
                    DelcomMainIOpresent = True
                    StandAlone = False
                    Delcom2.SetupPorts(46, 247)
                Case 5
                    label_Device2Status.Text = "Device Status: Delcom X7"
                    DelcomX7status = DelcomDevices.Dev2
                    DelcomX7present = True
                Case 3
                    label_Device2Status.Text = "Device Status: Delcom X7D"
                    DelcomX7Dstatus = DelcomDevices.Dev2
                    DelcomX7Dpresent = True


            End Select

        End If
        ' The present flags were only set to True above; these lines clear any flag whose role no
        ' board claimed this time.
        If DelcomIOstatus = DelcomDevices.None Then DelcomMainIOpresent = False
        If DelcomCaseOpenerStatus = DelcomDevices.None Then DelcomCaseOpenerPresent = False
        If DelcomX7status = DelcomDevices.None Then DelcomX7present = False
        If DelcomX7Dstatus = DelcomDevices.None Then DelcomX7Dpresent = False




    End Sub

    Private RescanMs As Integer
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' RescanMs adds up tick intervals in milliseconds. Once it passes 5000, the tick rescans the
        ' boards instead of polling the photo-eye. With a 100 ms interval, this happens on every
        ' 51st tick.
        RescanMs += Timer1.Interval
        If RescanMs > 5000 Then
            RescanMs = 0
            ' The asterisks replace the last photo-eye reading until the next polling tick writes
            ' a new one.
            lblPhotoEye.Text = "**********"



            Open()
            ' A rescan tick does not poll the photo-eye; the next tick polls it against the
            ' freshly assigned roles.
            Return

        End If
        CaseOpenerPhotoEye() ' call open to look for newly attached devices every 5 seconds

    End Sub
    ''' <summary>
    ''' Refreshes the case opener's port 0 and tests value 8 (bit 3). If the bit is set, the label
    ''' shows Not Covered and the result is True; if it is clear, the label shows Covered and the
    ''' result is False. For example, a port 0 of 15 gives 15 And 8 = 8, so Not Covered. With no
    ''' case opener the result is False and the label is left unchanged.
    ''' </summary>
    Public Function CaseOpenerPhotoEye() As Boolean
        CaseOpenerPhotoEye = False
        Select Case DelcomCaseOpenerStatus
            Case DelcomDevices.None
                DelcomCaseOpenerPresent = False
            Case DelcomDevices.Dev0
                DelcomCaseOpenerPresent = True
                ReadDev0()
                ' A nonzero UInt32 converts to True in the If test.
                If (D0_Port0 And 8) Then
                    CaseOpenerPhotoEye = True

                    lblPhotoEye.Text = "Not Covered"
                    lblPhotoEye.ForeColor = Color.Green

                Else
                    CaseOpenerPhotoEye = False
                    lblPhotoEye.Text = "** Covered ***"
                    lblPhotoEye.ForeColor = Color.Red

                End If
            Case DelcomDevices.Dev1
                DelcomCaseOpenerPresent = True
                ReadDev1()
                If (D1_Port0 And 8) Then
                    CaseOpenerPhotoEye = True

                    lblPhotoEye.Text = "Not Covered"
                    lblPhotoEye.ForeColor = Color.Green

                Else
                    CaseOpenerPhotoEye = False
                    lblPhotoEye.Text = "** Covered ***"
                    lblPhotoEye.ForeColor = Color.Red
                End If
            Case DelcomDevices.Dev2
                DelcomCaseOpenerPresent = True
                ReadDev2()
                If (D2_Port0 And 8) Then
                    CaseOpenerPhotoEye = True

                    lblPhotoEye.Text = "Not Covered"
                    lblPhotoEye.ForeColor = Color.Green

                Else
                    CaseOpenerPhotoEye = False
                    lblPhotoEye.Text = "** Covered ***"
                    lblPhotoEye.ForeColor = Color.Red
                End If
        End Select

    End Function


    ''' <summary>
    ''' Maps an OldIOpin to one bit of the main IO board's port 1 and writes the whole byte. Pins
    ''' without a mapping return before anything changes. Outputs are active low: switching a pin on
    ''' clears its bit, and switching it off sets it.
    ''' </summary>
    Public Sub OutputPin(ByVal Pin As OldIOpin, ByVal OnOff As Boolean)
        Dim NewVal As UInt32
        NewVal = MainIO_LastWrite
        Dim number As MyOutputPins
        Select Case Pin
            Case OldIOpin.A3_ac_mag_side
                number = MyOutputPins.P12_Side_Mag_AC
            Case OldIOpin.B4_ac_mag_bottom
                number = MyOutputPins.P15_Bottom_Mag_AC
            Case OldIOpin.A4_dc_mag_side
                number = MyOutputPins.P14_Side_Mag_DC
            Case OldIOpin.B5_dc_mag_bottom
                number = MyOutputPins.P17_Bottom_Mag_DC
            Case OldIOpin.C6_led
                number = MyOutputPins.P11_CaseOpener_LED
            Case OldIOpin.A5_motor_magmover
                number = MyOutputPins.P16_MagMover_Motor
            Case OldIOpin.E0_motor_scanner_swing
                number = MyOutputPins.P10_Scanner_Swing

            Case Else

                Return


        End Select
        Dim pattern As UInt32 = &HFF
        If OnOff Then
            ' Worked example: starting from 255, turning on the side AC magnet (4) gives pattern
            ' 255 - 4 = 251 and NewVal 255 And 251 = 251. Turning it off again gives 251 Or 4 =
            ' 255.
            pattern = &HFF - CInt(number)
            NewVal = NewVal And pattern

        Else
            pattern = CInt(number)
            NewVal = NewVal Or pattern
        End If
        ' Stored before the write, and even when no main IO board is present, so later calls build
        ' on this value.
        MainIO_LastWrite = NewVal

        Select Case DelcomIOstatus
            Case DelcomDevices.Dev0
                ' Port 0 is always written as 255; port 1 carries the outputs.
                Delcom0.WritePorts(&HFF, NewVal)
            Case DelcomDevices.Dev1
                Delcom1.WritePorts(&HFF, NewVal)
            Case DelcomDevices.Dev2
                Delcom2.WritePorts(&HFF, NewVal)
            Case DelcomDevices.None

        End Select

    End Sub
    ''' <summary>
    ''' Maps an OldIOpin to a bit of the main IO board's port 0, refreshes that board's stored
    ''' values, and returns True only when the bit is set. For example, a port 0 of 96 gives 96 And
    ''' 32 = 32, so the person detector reads True. With no main IO board, pins stays 0 and every
    ''' mapped pin reads False.
    ''' </summary>
    Public Function InputPin(ByVal Pin As OldIOpin) As Boolean
        Dim state As Boolean = False
        Dim OldVal As UInt32
        OldVal = MainIO_LastWrite
        Dim number As MyInputPins
        Select Case Pin

            Case OldIOpin.A1_PowerMonitor
                number = MyInputPins.P03_CurrentMonitor
            Case OldIOpin.C7_CaseOpener_PhotoEye
                number = MyInputPins.P04_CaseOpener_PhotoEye
            Case OldIOpin.C2_person_detector
                number = MyInputPins.P05_PersonDetector
            Case OldIOpin.C1_end_of_travel_rear
                number = MyInputPins.P06_End_Of_Travel_Rear_B
            Case OldIOpin.C0_end_of_travel_front
                number = MyInputPins.P07_End_Of_Travel_Front_A

            Case Else
                ' Nothing converts to False for a Boolean return, so unmapped pins read as off.
                Return Nothing
        End Select

        Dim pins As UInt32 = 0
        Select Case DelcomIOstatus
            Case DelcomDevices.Dev0
                Delcom0.ReadPorts(D0_Port0, D0_Port1)
                pins = D0_Port0
            Case DelcomDevices.Dev1
                Delcom1.ReadPorts(D1_Port0, D1_Port1)
                pins = D1_Port0

            Case DelcomDevices.Dev2
                Delcom2.ReadPorts(D2_Port0, D2_Port1)
                pins = D2_Port0
            Case DelcomDevices.None


        End Select

        If (pins And CInt(number)) = CInt(number) Then
            state = True
        Else
            state = False
        End If


        Return state

    End Function
    ''' <summary>
    ''' Same bit test as InputPin, but against the X7 board, taking a MyInputPins mask directly. A
    ''' mask with several bits returns True only when all of them are set.
    ''' </summary>
    Public Function ReadX7pins(ByVal MyPin As MyInputPins) As Boolean
        Dim OldVal As UInt32
        Dim state As Boolean = False
        OldVal = MainIO_LastWrite

        Dim pins As UInt32 = 0
        Select Case DelcomX7status
            Case DelcomDevices.Dev0
                Delcom0.ReadPorts(D0_Port0, D0_Port1)
                pins = D0_Port0
            Case DelcomDevices.Dev1
                Delcom1.ReadPorts(D1_Port0, D1_Port1)
                pins = D1_Port0

            Case DelcomDevices.Dev2
                Delcom2.ReadPorts(D2_Port0, D2_Port1)
                pins = D2_Port0
            Case DelcomDevices.None


        End Select

        If (pins And CInt(MyPin)) = CInt(MyPin) Then
            state = True
        Else
            state = False
        End If


        Return state

    End Function
    ''' <summary>
    ''' Single-bit masks for bits 5 to 7 of the X7D board's port 0.
    ''' </summary>
    Public Enum X7DInputPins
        P05_PersonDetector = 32
        P06_PowerReady = 64
        P07_TraySensor = 128

    End Enum
    ''' <summary>
    ''' Same bit test as ReadX7pins, against whichever handle holds the X7D role.
    ''' </summary>
    Public Function ReadX7Dpins(ByVal MyPin As X7DInputPins) As Boolean
        Dim OldVal As UInt32
        Dim state As Boolean = False
        OldVal = MainIO_LastWrite

        Dim pins As UInt32 = 0
        Select Case DelcomX7Dstatus
            Case DelcomDevices.Dev0
                Delcom0.ReadPorts(D0_Port0, D0_Port1)
                pins = D0_Port0
            Case DelcomDevices.Dev1
                Delcom1.ReadPorts(D1_Port0, D1_Port1)
                pins = D1_Port0

            Case DelcomDevices.Dev2
                Delcom2.ReadPorts(D2_Port0, D2_Port1)
                pins = D2_Port0
            Case DelcomDevices.None


        End Select

        If (pins And CInt(MyPin)) = CInt(MyPin) Then
            state = True
        Else
            state = False
        End If


        Return state

    End Function
    ''' <summary>
    ''' Writes 1 to port 1 for on and 2 for off, always replacing the starting &amp;HFF. Nothing is
    ''' written when no case opener was found.
    ''' </summary>
    Public Sub CaseOpenerLED(ByVal OnOff As Boolean)
        Dim port0 As UInt32 = &HFF
        If OnOff = False Then
            port0 = 2
        Else
            port0 = 1
        End If


        Select Case DelcomCaseOpenerStatus
            Case DelcomDevices.Dev0
                Delcom0.WritePorts(&HFF, port0)

            Case DelcomDevices.Dev1
                Delcom1.WritePorts(&HFF, port0)
            Case DelcomDevices.Dev2
                Delcom2.WritePorts(&HFF, port0)
            Case DelcomDevices.None


        End Select


    End Sub


    ''' <summary>
    ''' Sends the value as port 1 of the X7 board, with port 0 fixed at 255.
    ''' </summary>
    Public Sub WriteX7(ByVal setval As UInt32)

        Select Case DelcomX7status
            Case DelcomDevices.Dev0
                Delcom0.WritePorts(&HFF, setval)

            Case DelcomDevices.Dev1
                Delcom1.WritePorts(&HFF, setval)
            Case DelcomDevices.Dev2
                Delcom2.WritePorts(&HFF, setval)
            Case DelcomDevices.None


        End Select
        WriteX7_LastVal = setval

    End Sub
    ''' <summary>
    ''' Same as WriteX7, for the X7D board, recording WriteX7D_LastVal.
    ''' </summary>
    Public Sub WriteX7D(ByVal setval As UInt32)

        Select Case DelcomX7Dstatus
            Case DelcomDevices.Dev0
                Delcom0.WritePorts(&HFF, setval)

            Case DelcomDevices.Dev1
                Delcom1.WritePorts(&HFF, setval)
            Case DelcomDevices.Dev2
                Delcom2.WritePorts(&HFF, setval)
            Case DelcomDevices.None


        End Select
        WriteX7D_LastVal = setval

    End Sub
    ''' <summary>
    ''' Writes 254, which clears only bit 0 of the X7D board's port 1, holds it for 25 ms, then
    ''' restores 255. Thread.Sleep blocks the calling thread for that time, so a call from the UI
    ''' thread freezes the form briefly.
    ''' </summary>
    Public Sub X7D_Desense() ' lower to 1.8 volts

        WriteX7D(254) ' lower to 1.8 volts
        Thread.Sleep(25)
        WriteX7D(&HFF)

    End Sub
    ''' <summary>
    ''' Parses the two board 0 write boxes and sends them through Delcom0. Bad entries raise
    ''' FormatException or OverflowException to the caller, and a write failure is shown in the port
    ''' 0 read box.
    ''' </summary>
    Public Sub WriteDev0Port1(ByVal Bitnum As Integer, ByVal OnOff As Boolean)
        Dim port0 As UInt32 = Convert.ToByte(txtDelcom0writePort0.Text)
        Dim port1 As UInt32 = Convert.ToByte(txtDelcom0WritePort1.Text)

        If (Delcom0.WritePorts(port0, port1)) > 0 Then
            txtDelcom0ReadPort0.Text = "Error"
        End If
    End Sub
    ''' <summary>
    ''' Members without an explicit value count up from the previous one: A1 to A5 are 41 to 45, B0
    ''' to B7 are 48 to 55, C0 to C7 are 56 to 63, and E0 to E7 are 72 to 79. OutputPin and InputPin
    ''' each map only a few of these members.
    ''' </summary>
    Public Enum OldIOpin
        A0 = 40
        A1_PowerMonitor
        A2_Future
        A3_ac_mag_side
        A4_dc_mag_side
        A5_motor_magmover
        B0_ultrasonic_trigger = 48
        B1
        B2 ' bottom sensor
        B3
        B4_ac_mag_bottom
        B5_dc_mag_bottom
        B6
        B7
        C0_end_of_travel_front
        C1_end_of_travel_rear
        C2_person_detector
        C3_lock1
        C4_lock2
        C5
        C6_led
        C7_CaseOpener_PhotoEye
        E0_motor_scanner_swing = 72
        E1
        E2
        E3
        E4
        E5
        E6
        E7
    End Enum
    ''' <summary>
    ''' Single-bit masks: bit n of port 0 has the value 2^n. For example, P04 = 16 is bit 4.
    ''' </summary>
    Public Enum MyInputPins
        P00_Address0 = 1
        P01_Address1 = 2
        P02 = 4
        P03_CurrentMonitor = 8
        P04_CaseOpener_PhotoEye = 16
        P05_PersonDetector = 32
        P06_End_Of_Travel_Rear_B = 64
        P07_End_Of_Travel_Front_A = 128


    End Enum
    ''' <summary>
    ''' Single-bit masks for port 1 of the main IO board, cleared or set by OutputPin.
    ''' </summary>
    Public Enum MyOutputPins
        P10_Scanner_Swing = 1
        P11_CaseOpener_LED = 2
        P12_Side_Mag_AC = 4
        P13 = 8
        P14_Side_Mag_DC = 16
        P15_Bottom_Mag_AC = 32
        P16_MagMover_Motor = 64
        P17_Bottom_Mag_DC = 128
    End Enum
    ''' <summary>
    ''' Reruns detection and role assignment on demand, the same as a timer rescan.
    ''' </summary>
    Private Sub Button_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_Open.Click
        Open()

    End Sub
End Class
