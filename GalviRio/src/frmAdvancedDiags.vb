' Runs a hardware diagnostics screen for the kiosk's IO devices. A repeating timer reads sensor,
' power, input-bit and network status and shows it in labels. Checkboxes drive individual outputs,
' either through the Delcom X7 magnet board when it is present or through IOmod pins otherwise.
' Two duty timers cycle the scanner swing and magnet mover for soak testing. Leaving the screen
' through Done or the close box turns outputs off and stops the timers before frmCard takes over.
' The More, Receipt and Next Page paths only hide or overlay this screen.
Imports System.Net
Imports System.Net.Sockets
Imports System.IO
Imports System.IO.Ports

Public Class frmAdvancedDiags
    Enum States
        Inactive = 0
        RFIDcpuReset
        RFIDwaitingReset
        RequestRFIDinventory
        WaitingRFID
        DisplayError
    End Enum
    Enum Errors
        None = 0
        RFIDtimeout
        InvalidItem
        InvalidClass
        MaxItemsExceeded
        UpsideDown
        General
    End Enum

    ''' <summary>
    ''' Buffers characters typed by a keyboard-port barcode scanner until Enter hands them to
    ''' frmNet.InsertBarcode.
    ''' </summary>
    Private Entry As String = ""

    '-patron routine variables
    Dim VideoPlayAgain As Boolean = False
    Dim NormalTextColor As Color
    ''' <summary>
    ''' Set to RequestRFIDinventory by Start and back to Inactive whenever the form hands off to
    ''' another screen.
    ''' </summary>
    Dim MyState As States = States.Inactive
    Dim NewItemAdded As Boolean = False
    Dim ErrMsgTime As Double = 0
    Dim ErrorFlag As Boolean
    Private TimeStarted As Date = Now
    ''' <summary>
    ''' Tick counters for the two duty timers; each wraps to 0 at the end of its cycle.
    ''' </summary>
    Private SwingerDutyTime As Long = 0
    Private MoverDutyTime As Long = 0
    ''' <summary>
    ''' Alternates the mover duty test between the side and bottom desensitize routines on each
    ''' cycle.
    ''' </summary>
    Private toggleme As Boolean = False

    ''' <summary>
    ''' Refreshes every status label from IOmod and FrmDelcom on each tick.
    ''' </summary>
    Private Sub TmrResponse_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrResponse.Tick
        ' Any runtime error jumps straight to L0 and abandons the rest of this tick. Labels after
        ' the failing read keep their old text until a later tick succeeds.
        On Error GoTo L0

        Select Case IOmod.X7D_PowerReady
            Case IOmod.PowerReadyStatus.DataNotAvailable
                lblX7DpowerReady.Text = "na"
                lblX7DpowerReady.ForeColor = Color.DarkGray
            Case IOmod.PowerReadyStatus.NotReady
                lblX7DpowerReady.Text = "Not Ready"
                lblX7DpowerReady.ForeColor = Color.Red
            Case IOmod.PowerReadyStatus.Ready
                lblX7DpowerReady.Text = "Ready"
                lblX7DpowerReady.ForeColor = Color.GreenYellow
        End Select

        Select Case IOmod.X7D_TraySensor
            Case IOmod.TraySensorStatus.DataNotAvailable
                lblTraySensor.Text = "na"
                lblTraySensor.ForeColor = Color.DarkGray
            Case IOmod.TraySensorStatus.ItemPresent
                lblTraySensor.Text = "Present"
                lblTraySensor.ForeColor = Color.GreenYellow
            Case IOmod.TraySensorStatus.NoItemPresent
                lblTraySensor.Text = "No Item"
                lblTraySensor.ForeColor = Color.DarkGray
        End Select

        If FrmDelcom.DelcomCaseOpenerPresent = True Then
            lblDelcomCaseOpener.Text = "Yes"
        Else
            lblDelcomCaseOpener.Text = "No"
        End If

        If FrmDelcom.DelcomMainIOpresent = True Then
            ' Detecting the main IO board clears IOmod.StandAlone. Nothing in this form sets it
            ' back to True if the board later disappears.
            IOmod.StandAlone = False
            lblDelcomIO.Text = "Yes"
        Else
            lblDelcomIO.Text = "No"
        End If

        If FrmDelcom.DelcomX7present = True Then
            lblDelcomX7.Text = "Yes"
        Else
            lblDelcomX7.Text = "No"
        End If

        If FrmDelcom.DelcomX7Dpresent = True Then
            lblDelcomX7D.Text = "Yes"
        Else
            lblDelcomX7D.Text = "No"
        End If

        If My.Computer.Network.IsAvailable = False Then
            lblIP.Text = "Local IP Addr: Cable is Unplugged"
        Else
            lblIP.Text = "Local IP Addr: " & GetIPv4Address()
        End If
        If IOmod.DeviceOnline = False Then
            lblStatus.Text = "Status: IO Device Offline"
        Else
            lblStatus.Text = "Status: Device Okay"
        End If

        Dim amps As Integer = IOmod.AnalogInput(1)
        lblCurrent.Text = CStr(amps)

        ' InputAll returns a bit mask, and each tested bit drives one label. Bit 0 is C0, bit 1 is
        ' C1, bit 2 (4) is the person sensor, bit 5 (32) is C5 and bit 7 (128) is the case eye.
        ' For example, inputs = 133 (128+4+1) shows C0 ON, person ON and case eye blocked, with C1
        ' and C5 OFF. A non-zero And result converts to True.
        Dim inputs As Integer = IOmod.InputAll()
        If (inputs And 1) Then
            lblC0.Text = "ON"
            lblC0.ForeColor = Color.GreenYellow
        Else
            lblC0.Text = "OFF"
            lblC0.ForeColor = Color.DarkGray
        End If
        If (inputs And 2) Then
            lblC1.Text = "ON"
            lblC1.ForeColor = Color.GreenYellow
        Else
            lblC1.Text = "OFF"
            lblC1.ForeColor = Color.DarkGray
        End If
        If (inputs And 4) Then
            lblPerson.Text = "ON"
            lblPerson.ForeColor = Color.GreenYellow
        Else
            lblPerson.Text = "OFF"
            lblPerson.ForeColor = Color.DarkGray
        End If
        If (inputs And 32) Then
            lblC5.Text = "ON"
            lblC5.ForeColor = Color.GreenYellow
        Else
            lblC5.Text = "OFF"
            lblC5.ForeColor = Color.DarkGray
        End If
        If (inputs And 128) Then
            lblC7_CaseEye.Text = "ON-blocked"
            lblC7_CaseEye.ForeColor = Color.GreenYellow
        Else
            lblC7_CaseEye.Text = "OFF-clear"
            lblC7_CaseEye.ForeColor = Color.DarkGray
        End If
L0:
    End Sub

    ''' <summary>
    ''' Returns the last IPv4 address in the host's DNS entry, skipping IPv6 entries. It returns an
    ''' empty string when there is no IPv4 address or when the lookup throws.
    ''' </summary>
    Private Function GetIPv4Address() As String
        Dim output As String = String.Empty
        Try
            Dim strHostName As String = System.Net.Dns.GetHostName()
            Dim iphe As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(strHostName)
            For Each ipheal As System.Net.IPAddress In iphe.AddressList
                If ipheal.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                    output = ipheal.ToString()
                End If
            Next
        Catch ex As Exception
        End Try

        Return output
    End Function

    Public Sub ResensitizeAll(ByVal mt As Integer)
    End Sub

    ''' <summary>
    ''' Unchecking each output box raises its CheckedChanged handler, which drives that output low.
    ''' A box that is already unchecked raises no event. Timers are stopped and options saved before
    ''' frmCard starts. DoEvents lets the form switch paint at once.
    ''' </summary>
    Sub GotoFormCard()
        cbM1_A2.Checked = False
        cbM2_A3.Checked = False
        cbM3_A4.Checked = False
        cbM4_A5.Checked = False
        cbM5_B0.Checked = False
        cbM6_B4.Checked = False
        cbM7_B5.Checked = False
        cbE0.Checked = False
        tmrResponse.Enabled = False
        tmrSwingerDuty.Enabled = False
        tmrMoverDuty.Enabled = False
        cbDutySwing.Checked = False
        cbDutyMover.Checked = False
        MyState = States.Inactive
        frmNet.BarcodeDupesOkay = False
        Opt.Options.SaveForm(Me)
        frmCard.Start()
        Call frmCard.Show()
        Hide()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Drives the five magnet and mover pins low directly. The checkboxes are not touched, so a box
    ''' can still show checked after this call.
    ''' </summary>
    Public Sub AllOutputsOff()
        IOmod.OutputPin(IOmod.IOpin.A5_motor_magmover, False)
        IOmod.OutputPin(IOmod.IOpin.A3_ac_mag_side, False)
        IOmod.OutputPin(IOmod.IOpin.A4_dc_mag_side, False)
        IOmod.OutputPin(IOmod.IOpin.B4_ac_mag_bottom, False)
        IOmod.OutputPin(IOmod.IOpin.B5_dc_mag_bottom, False)
    End Sub

    ''' <summary>
    ''' Resets state and shows the receipt form. It does not turn outputs off or stop tmrResponse.
    ''' </summary>
    Public Sub GotoFormReceipt()
        MyState = States.Inactive
        frmNet.BarcodeDupesOkay = False
        frmPrintReceipt.Show()
        Hide()
    End Sub

    Private Sub FrmStep1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Focus goes to btnSend, which Load parks just past the form's right edge. This way no
        ' visible control keeps focus while scanner keystrokes arrive.
        btnSend.Focus()

        'In the case of a barcode scanner plugged into our keyboard port.
        Select Case e.KeyValue
            ' End stops the whole application immediately, without going through FormClosing.
            Case Keys.Escape
                End
            Case Keys.Enter
                ' Entry is passed as collected so far, then cleared for the next scan.
                frmNet.InsertBarcode(Entry)
                Entry = ""
            Case Keys.Back
                If Len(Entry) > 0 Then Entry = Mid(Entry, 1, Len(Entry) - 1)  'removing 1 character
            Case Keys.ShiftKey, Keys.ControlKey, Keys.Menu ' modifier keys add nothing
            ' Numpad virtual-key codes run from 96 to 105, so subtracting 48 gives the ASCII
            ' digit. For example, NumPad7 is 103, which becomes 55, the character "7".
            Case Keys.NumPad0 To Keys.NumPad9 : Entry &= Chr(e.KeyValue - 48)
            Case Else
                ' Chr of the key code maps virtual-key values, so letters arrive upper case and
                ' punctuation keys may not give their printed character.
                Entry &= Chr(e.KeyValue)   'adding one character
        End Select
        ' Marking the key handled and suppressed stops it from reaching any control.
        e.Handled = True
        e.SuppressKeyPress = True  'keeps microsoft from beeping
    End Sub

    ''' <summary>
    ''' Loads saved form options, starts the status refresh and resets the cart count to zero.
    ''' </summary>
    Public Sub Start()
        '
        '  This routine is intended to be called when the form is first "pushed" into visibility.
        Call Opt.Options.GetForm(Me)
        tmrResponse.Enabled = True
        lblComputerID.Text = "Computer ID: " & ComputerID

        MyState = States.RequestRFIDinventory
        ReceiptItemCount = 0            'reset to zero items on the cart
    End Sub

    Private Sub FrmItems_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Width + 5 places btnSend off-screen so it can hold focus unseen.
        Me.btnSend.Left = Me.Width + 5
        If FlagFullScreen Then
            If Opt.Options.DisplayMouse = False Then
                Cursor.Hide()
            End If
            FullScreen(Me)
        End If

        ' With the X7 board present the seven boxes are simply labelled Mag 1 to Mag 7. Otherwise
        ' they are labelled by IOmod pin, and cbM5_B0 is hidden.
        If FrmDelcom.DelcomX7present = True Then
            cbM1_A2.Text = "Mag 1"
            cbM2_A3.Text = "Mag 2"
            cbM3_A4.Text = "Mag 3"
            cbM4_A5.Text = "Mag 4"
            cbM5_B0.Text = "Mag 5"
            cbM6_B4.Text = "Mag 6"
            cbM7_B5.Text = "Mag 7"
        Else
            'order here is actually IO pin form layout
            cbM1_A2.Text = "A2" & vbNewLine & "Future"
            cbM2_A3.Text = "A3" & vbNewLine & "Side Mag AC"
            cbM3_A4.Text = "A4" & vbNewLine & "Side Mag DC"
            cbM4_A5.Text = "A5" & vbNewLine & "Mag Mover"
            cbM5_B0.Visible = False
            cbM6_B4.Text = "B4" & vbNewLine & "Bottom Mag AC"
            cbM7_B5.Text = "B5" & vbNewLine & "Bottom Mag DC"
        End If
    End Sub

    Private Sub BtnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        GotoFormCard()
    End Sub

    ''' <summary>
    ''' On the X7 board, checking this box clears the other six magnet boxes unless cbOL is checked,
    ''' so only one magnet is on at a time. Each cleared box's handler switches its own magnet off
    ''' first. Without the X7, the box drives pin A2 directly with no interlock.
    ''' </summary>
    Private Sub CbA2_M1_CheckedChanged(sender As Object, e As EventArgs) Handles cbM1_A2.CheckedChanged

        If FrmDelcom.DelcomX7present = True Then
            Dim ok As Boolean = CType(sender, CheckBox).Checked
            If ok Then
                If Not cbOL.Checked Then
                    cbM2_A3.Checked = False
                    cbM3_A4.Checked = False
                    cbM4_A5.Checked = False
                    cbM5_B0.Checked = False
                    cbM6_B4.Checked = False
                    cbM7_B5.Checked = False
                End If
            End If
            frmDelcomX7.MagnetM1(cbM1_A2.Checked)
        Else
            IOmod.OutputPin(IOmod.IOpin.A2_Future, cbM1_A2.Checked)
        End If
    End Sub

    ''' <summary>
    ''' On the X7 path, checking clears all other magnet boxes unless cbOL is checked. On the pin
    ''' path, the side and bottom magnet pins A3, A4, B4 and B5 exclude each other. The other boxes
    ''' are cleared before A3 goes high, so their handlers drive those pins low first.
    ''' </summary>
    Private Sub CbM2_A3_CheckedChanged(sender As Object, e As EventArgs) Handles cbM2_A3.CheckedChanged

        If FrmDelcom.DelcomX7present = True Then
            Dim ok As Boolean = CType(sender, CheckBox).Checked
            If ok Then
                If Not cbOL.Checked Then
                    cbM1_A2.Checked = False
                    cbM3_A4.Checked = False
                    cbM4_A5.Checked = False
                    cbM5_B0.Checked = False
                    cbM6_B4.Checked = False
                    cbM7_B5.Checked = False
                End If
            End If
            frmDelcomX7.MagnetM2(cbM2_A3.Checked)
        Else
            If cbM2_A3.Checked = True Then
                If Not cbOL.Checked Then
                    cbM3_A4.Checked = False
                    cbM6_B4.Checked = False
                    cbM7_B5.Checked = False
                End If
                IOmod.OutputPin(IOmod.IOpin.A3_ac_mag_side, True)
            Else
                IOmod.OutputPin(IOmod.IOpin.A3_ac_mag_side, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same interlock as the A3 handler. On the pin path, checking A4 clears A3, B4 and B5 before
    ''' A4 goes high.
    ''' </summary>
    Private Sub CbM3_A4_CheckedChanged(sender As Object, e As EventArgs) Handles cbM3_A4.CheckedChanged

        If FrmDelcom.DelcomX7present = True Then
            Dim ok As Boolean = CType(sender, CheckBox).Checked
            If ok Then
                If Not cbOL.Checked Then
                    cbM1_A2.Checked = False
                    cbM2_A3.Checked = False
                    cbM4_A5.Checked = False
                    cbM5_B0.Checked = False
                    cbM6_B4.Checked = False
                    cbM7_B5.Checked = False
                End If
            End If
            frmDelcomX7.MagnetM3(cbM3_A4.Checked)
        Else
            If cbM3_A4.Checked = True Then
                If Not cbOL.Checked Then
                    cbM2_A3.Checked = False
                    cbM6_B4.Checked = False
                    cbM7_B5.Checked = False
                End If
                IOmod.OutputPin(IOmod.IOpin.A4_dc_mag_side, True)
            Else
                IOmod.OutputPin(IOmod.IOpin.A4_dc_mag_side, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' On the pin path the mover pin A5 simply follows the box, with no interlock against the
    ''' magnet pins.
    ''' </summary>
    Private Sub CbM4_A5_CheckedChanged(sender As Object, e As EventArgs) Handles cbM4_A5.CheckedChanged

        If FrmDelcom.DelcomX7present = True Then
            Dim ok As Boolean = CType(sender, CheckBox).Checked
            If ok Then
                If Not cbOL.Checked Then
                    cbM1_A2.Checked = False
                    cbM2_A3.Checked = False
                    cbM3_A4.Checked = False
                    cbM5_B0.Checked = False
                    cbM6_B4.Checked = False
                    cbM7_B5.Checked = False
                End If
            End If
            frmDelcomX7.MagnetM4(cbM4_A5.Checked)
        Else
            If cbM4_A5.Checked = True Then
                IOmod.OutputPin(IOmod.IOpin.A5_motor_magmover, True)
            Else
                IOmod.OutputPin(IOmod.IOpin.A5_motor_magmover, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The scanner swing motor pin follows the box. The swing duty timer toggles this box to run
    ''' the motor.
    ''' </summary>
    Private Sub CbE0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbE0.CheckedChanged
        If cbE0.Checked = True Then
            IOmod.OutputPin(IOmod.IOpin.E0_motor_scanner_swing, True)
        Else
            IOmod.OutputPin(IOmod.IOpin.E0_motor_scanner_swing, False)
        End If
    End Sub

    ''' <summary>
    ''' Without the X7 board this box drives the ultrasonic trigger pin B0, though Load hides the
    ''' box in that layout.
    ''' </summary>
    Private Sub CbM5_B0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbM5_B0.CheckedChanged

        If FrmDelcom.DelcomX7present = True Then
            Dim ok As Boolean = CType(sender, CheckBox).Checked
            If ok Then
                If Not cbOL.Checked Then
                    cbM1_A2.Checked = False
                    cbM2_A3.Checked = False
                    cbM3_A4.Checked = False
                    cbM4_A5.Checked = False
                    cbM6_B4.Checked = False
                    cbM7_B5.Checked = False
                End If
            End If
            frmDelcomX7.MagnetM5(cbM5_B0.Checked)
        Else
            IOmod.OutputPin(IOmod.IOpin.B0_ultrasonic_trigger, CType(sender, CheckBox).Checked)
        End If
    End Sub

    ''' <summary>
    ''' On the pin path, checking B4 clears A3, A4 and B5 before driving B4 high, unless cbOL is
    ''' checked.
    ''' </summary>
    Private Sub CbM6_B4_CheckedChanged(sender As Object, e As EventArgs) Handles cbM6_B4.CheckedChanged

        If FrmDelcom.DelcomX7present = True Then
            Dim ok As Boolean = CType(sender, CheckBox).Checked
            If ok Then
                If Not cbOL.Checked Then
                    cbM1_A2.Checked = False
                    cbM2_A3.Checked = False
                    cbM3_A4.Checked = False
                    cbM4_A5.Checked = False
                    cbM5_B0.Checked = False
                    cbM7_B5.Checked = False
                End If
            End If
            frmDelcomX7.MagnetM6(cbM6_B4.Checked)
        Else
            If cbM6_B4.Checked = True Then
                If Not cbOL.Checked Then
                    cbM2_A3.Checked = False
                    cbM3_A4.Checked = False
                    cbM7_B5.Checked = False
                End If
                IOmod.OutputPin(IOmod.IOpin.B4_ac_mag_bottom, True)
            Else
                IOmod.OutputPin(IOmod.IOpin.B4_ac_mag_bottom, False)
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' On the pin path, checking B5 clears A3, A4 and B4 before driving B5 high, unless cbOL is
    ''' checked.
    ''' </summary>
    Private Sub CbM7_B5_CheckedChanged(sender As Object, e As EventArgs) Handles cbM7_B5.CheckedChanged

        If FrmDelcom.DelcomX7present = True Then
            Dim ok As Boolean = CType(sender, CheckBox).Checked
            If ok Then
                If Not cbOL.Checked Then
                    cbM1_A2.Checked = False
                    cbM2_A3.Checked = False
                    cbM3_A4.Checked = False
                    cbM4_A5.Checked = False
                    cbM5_B0.Checked = False
                    cbM6_B4.Checked = False
                End If
            End If
            frmDelcomX7.MagnetM7(cbM7_B5.Checked)
        Else
            If cbM7_B5.Checked = True Then
                If Not cbOL.Checked Then
                    cbM2_A3.Checked = False
                    cbM3_A4.Checked = False
                    cbM6_B4.Checked = False
                End If
                IOmod.OutputPin(IOmod.IOpin.B5_dc_mag_bottom, True)
            Else
                IOmod.OutputPin(IOmod.IOpin.B5_dc_mag_bottom, False)
            End If
        End If
    End Sub

    Private Sub BtnMoveMag_Click(sender As Object, e As EventArgs) Handles btnMoveMag.Click
        IOmod.MoveMagnet()
    End Sub

    ''' <summary>
    ''' Starting the swing test restarts its count at 0, so the first tick turns the motor on.
    ''' </summary>
    Private Sub CbDutySwing_CheckedChanged(sender As Object, e As EventArgs) Handles cbDutySwing.CheckedChanged
        If cbDutySwing.Checked Then
            SwingerDutyTime = 0
            tmrSwingerDuty.Enabled = True
        Else
            tmrSwingerDuty.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Counts ticks from 1 to 30. Tick 1 checks cbE0, turning the motor on; tick 15 unchecks it;
    ''' tick 30 resets the count to 0, so the next tick is 1 again. Each 30-tick cycle therefore
    ''' runs the motor for 14 tick intervals and rests it for 16. The label shows 0 on the reset
    ''' tick.
    ''' </summary>
    Private Sub TmrSwingerDuty_Tick(sender As Object, e As EventArgs) Handles tmrSwingerDuty.Tick
        SwingerDutyTime += 1
        If SwingerDutyTime = 1 Then
            cbE0.Checked = True
        End If
        If SwingerDutyTime = 15 Then
            cbE0.Checked = False
        End If
        If SwingerDutyTime = 30 Then
            SwingerDutyTime = 0
        End If
        lblDutySwinger.Text = CStr(SwingerDutyTime)
    End Sub

    ''' <summary>
    ''' Starting the mover test restarts its count at 0, so the first tick fires a cycle.
    ''' </summary>
    Private Sub CbDutyMover_CheckedChanged(sender As Object, e As EventArgs) Handles cbDutyMover.CheckedChanged
        If cbDutyMover.Checked Then
            MoverDutyTime = 0
            tmrMoverDuty.Enabled = True
        Else
            tmrMoverDuty.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' All the work happens on tick 1 of each cycle. With the X7D present both sides are
    ''' desensitized first.
    ''' </summary>
    Private Sub TmrMoverDuty_Tick(sender As Object, e As EventArgs) Handles tmrMoverDuty.Tick
        MoverDutyTime += 1
        If MoverDutyTime = 1 Then
            If FrmDelcom.DelcomX7Dpresent = True Then
                IOmod.DesensitizeBoth()
            End If
            ' With cbAndMagnets checked, each cycle pulses one magnet box around a desensitize
            ' call. Checking the box runs its handler, energising the magnet and clearing the
            ' other magnets. The desensitize routine then runs, and unchecking the box switches
            ' the magnet off. The first cycle uses the side (toggleme starts False), and later
            ' cycles alternate with the bottom.
            If cbAndMagnets.Checked Then
                If toggleme Then
                    cbM7_B5.Checked = True
                    IOmod.DesensitizeBottom()
                    cbM7_B5.Checked = False
                Else
                    cbM3_A4.Checked = True
                    IOmod.DesensitizeSide()
                    cbM3_A4.Checked = False
                End If
                toggleme = Not toggleme
            Else
                IOmod.MoveMagnet()
            End If
        End If
        ' The cycle length depends on the X7D. With it present the count wraps at 7, giving a
        ' 7-tick cycle. Otherwise it wraps at 10.
        If FrmDelcom.DelcomX7Dpresent = True Then
            If (MoverDutyTime >= 7) Then
                MoverDutyTime = 0
            End If
        End If
        If MoverDutyTime >= 10 Then
            MoverDutyTime = 0
        End If
        lblDutyMover.Text = CStr(MoverDutyTime)
    End Sub

    ''' <summary>
    ''' FlagFullScreen is cleared before the network forms are shown. This form's own Load reads the
    ''' same flag to decide whether to go full screen.
    ''' </summary>
    Private Sub BtnNextPage_Click(sender As Object, e As EventArgs) Handles btnNextPage.Click
        FlagFullScreen = False
        frmNet.Show()
        frmNet.BringToFront()
        FrmNetSip2.Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        frmNet.SerialPort1.Write(CType(sender, Button).Text)
    End Sub

    ''' <summary>
    ''' Lock 1, lock 2 and the LED pin each follow their checkbox directly.
    ''' </summary>
    Private Sub ChkC3_CheckedChanged(sender As Object, e As EventArgs) Handles chkC3.CheckedChanged
        IOmod.OutputPin(IOmod.IOpin.C3_lock1, CType(sender, CheckBox).Checked)
    End Sub

    Private Sub ChkC4_CheckedChanged(sender As Object, e As EventArgs) Handles chkC4.CheckedChanged
        IOmod.OutputPin(IOmod.IOpin.C4_lock2, CType(sender, CheckBox).Checked)
    End Sub

    Private Sub ChkC6_CheckedChanged(sender As Object, e As EventArgs) Handles chkC6.CheckedChanged
        IOmod.OutputPin(IOmod.IOpin.C6_led, CType(sender, CheckBox).Checked)
    End Sub


    ''' <summary>
    ''' The / operator works in Double, so 0 / 0 gives NaN. Converting NaN to Integer raises an
    ''' OverflowException, so this click always throws.
    ''' </summary>
    Private Sub BtnErrorTest_Click(sender As Object, e As EventArgs) Handles btnErrorTest.Click
        Dim dummy As Integer = 0
        Dim divisor As Integer = 0
        Dim result As Integer = dummy / divisor
    End Sub

    Private Sub BtnResetPort_Click(sender As Object, e As EventArgs) Handles btnResetPort.Click
    End Sub

    ''' <summary>
    ''' Each desensitize or resensitize button first unchecks the four side and bottom magnet boxes,
    ''' whose handlers switch those outputs off. Only then does it call the IOmod routine.
    ''' </summary>
    Private Sub BtnDesenseLeft_Click(sender As Object, e As EventArgs) Handles btnDesenseLeft.Click
        cbM2_A3.Checked = False
        cbM3_A4.Checked = False
        cbM6_B4.Checked = False
        cbM7_B5.Checked = False
        IOmod.DesensitizeSide()
    End Sub

    Private Sub BtnResenseLeft_Click(sender As Object, e As EventArgs) Handles btnResenseLeft.Click
        cbM2_A3.Checked = False
        cbM3_A4.Checked = False
        cbM6_B4.Checked = False
        cbM7_B5.Checked = False
        IOmod.SensitizeSide()
    End Sub

    Private Sub BtnDesenseBottom_Click(sender As Object, e As EventArgs) Handles btnDesenseBottom.Click
        cbM2_A3.Checked = False
        cbM3_A4.Checked = False
        cbM6_B4.Checked = False
        cbM7_B5.Checked = False
        IOmod.DesensitizeBottom()
    End Sub

    Private Sub BtnDesenseAll_Click(sender As Object, e As EventArgs) Handles btnDesenseAll.Click
        cbM2_A3.Checked = False
        cbM3_A4.Checked = False
        cbM6_B4.Checked = False
        cbM7_B5.Checked = False
        IOmod.DesensitizeBoth()
    End Sub

    Private Sub BtnResenseBottom_Click(sender As Object, e As EventArgs) Handles btnResenseBottom.Click
        cbM2_A3.Checked = False
        cbM3_A4.Checked = False
        cbM6_B4.Checked = False
        cbM7_B5.Checked = False
        IOmod.SensitizeBottom()
    End Sub

    ''' <summary>
    ''' Deletes the named file from DataFolder if it exists. Any file error is ignored.
    ''' </summary>
    Private Sub BtnAutoReport_Click(sender As Object, e As EventArgs) Handles btnAutoReport.Click
        Try
            If File.Exists(DataFolder & "Wednesday.txt") Then
                File.Delete(DataFolder & "Wednesday.txt")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnShowEvents_Click(sender As Object, e As EventArgs) Handles btnShowEvents.Click
        frmEvent.Show()
        frmEvent.BringToFront()
    End Sub

    Private Sub LblDelcomIO_Click(sender As Object, e As EventArgs) Handles lblDelcomIO.Click

    End Sub

    Private Sub LblDelcomCaseOpener_Click(sender As Object, e As EventArgs) Handles lblDelcomCaseOpener.Click, lblDelcomX7.Click, lblDelcomX7D.Click

    End Sub

    ''' <summary>
    ''' Hands off to the second diagnostics page. Unlike GotoFormCard, it leaves outputs, duty
    ''' timers and tmrResponse running while this form is hidden.
    ''' </summary>
    Private Sub BtnMore_Click(sender As Object, e As EventArgs) Handles btnMore.Click
        MyState = States.Inactive
        frmNet.BarcodeDupesOkay = False
        frmAdvancedDiagsPart2.start()
        frmAdvancedDiagsPart2.Show()
        Hide()
        Application.DoEvents()
    End Sub

    Private Sub BtnTestLabel_Click(sender As Object, e As EventArgs) Handles btnTestLabel.Click
        ' The due date is seven days from now, formatted as two-digit month, day and year.
        PrintLabel.PrintDueLabel("Title",
                   (Format(Now.AddDays(7), "MM/dd/yy")))
    End Sub

    Private Sub LblTraySensor_Click(sender As Object, e As EventArgs) Handles lblTraySensor.Click, lblX7DpowerReady.Click

    End Sub

    ''' <summary>
    ''' The static flag lasts for the life of this form instance. The first close request is
    ''' cancelled and turned into GotoFormCard, which shuts outputs off and hides the form. Any
    ''' later close request passes straight through.
    ''' </summary>
    Private Sub FrmAdvancedDiags_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Static ok As Boolean = False
        If ok Then Exit Sub
        ok = True
        GotoFormCard()
        e.Cancel = True
    End Sub

End Class
