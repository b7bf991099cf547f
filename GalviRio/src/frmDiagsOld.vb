''' <summary>
''' Runs a hardware self-test as a timer-driven state machine: Start (or Repeat) sets MyState to
''' _01_Initialize and enables tmrResponse, and each tick performs one step and picks the next
''' state. Unless an X7 unit is present or no desensitizer is fitted, the run switches the motor on
''' and watches the two travel-limit inputs for a change. It then energizes each magnet output in
''' turn and checks its average current before ending with the laser scanner test and an I/O
''' inventory. Every result is shown on a label and appended to StatMessage, which SendEmail hands
''' to modEmailDiags. Separately, the KeyDown handler gathers scanner keystrokes into a buffer and
''' passes it to frmNet on Enter.
''' </summary>
Public Class frmDiagsOld
    ''' <summary>
    ''' The tick handler moves through these states mostly in declared order, but _01_Initialize can
    ''' jump straight to _09_SCANNER.
    ''' </summary>
    Public Enum States
        _00_Inactive
        _01_Initialize
        _01A_WAIT
        _02_Test_Travel_Limit_C0
        _02A_MAKESURE_C0_IS_ON
        _03
        _04_Test_Travel_Limit_C1
        _04A_DONE
        _04B_REST
        _05_ACSIDE
        _05_REST
        _06_DCSIDE
        _06_REST
        _07_ACBOTTOM
        _07_REST
        _08_DCBOTTOM
        _09_SCANNER
        _10_IO_INSTALLED
    End Enum

    ''' <summary>
    ''' While this is _00_Inactive, every timer tick returns at once.
    ''' </summary>
    Private MyState As States = States._00_Inactive

    Private UserExit As Boolean = False
    Private StatMessage As String = ""
    Private PatronTimeElapsed As Double = 0
    Private ErrorFlag As Boolean

    ''' <summary>
    ''' Grows by tmrResponse.Interval on every active tick, whatever time the tick really takes, so
    ''' the sleeps in GetAverageCurrent are not counted; it is compared against 3000 and 5000.
    ''' </summary>
    Private timeout As Long = 0 'ms FlagTimeout until a successful flag read occurs
    ''' <summary>
    ''' Counts ticks spent in the C0 and C1 tests and is appended to the "Not Used" and "Failed"
    ''' texts.
    ''' </summary>
    Private cnt As Long

    ''' <summary>
    ''' Set from Start's argument; when True the last state sends the report and leaves for frmCard
    ''' instead of offering Repeat.
    ''' </summary>
    Private AutoReport As Boolean = False 'if flagged, stay in diagnostic mode, autogenerate and email a diagnostic report

    ''' <summary>
    ''' The Static locals keep their values between ticks and between runs: u and w hold the
    ''' limit-switch baselines, r the last raw input mask, and ac the rest countdown.
    ''' </summary>
    Private Sub tmrResponse_Tick(sender As System.Object, e As System.EventArgs) Handles tmrResponse.Tick
        Static r As Integer
        Static u As Boolean
        Static w As Boolean
        Static z As Boolean = False
        Static AvgAmperage As Integer
        Static ac As Integer
        Dim strIO As String

        If MyState = States._00_Inactive Then Exit Sub

        ' Added before the Select, so the first tick spent in any state already counts toward its
        ' timeout.
        timeout += tmrResponse.Interval

        Select Case MyState
            Case States._01_Initialize
                ' Both early branches hide the C1 and magnet rows, then move the laser and I/O
                ' rows up into the first two freed slots before skipping to the scanner test.
                If FrmDelcom.DelcomX7present Then
                    StatMessage &= "Magnet assembly (X7) - Okay"
                    lblStep1.Text = "Magnet assembly (X7) ...."
                    lblC0.Text = "Okay"
                    StatMessage &= "OKAY" & vbCrLf

                    lblC0.ForeColor = Color.LimeGreen

                    Label1.Visible = False 'c1
                    Label2.Visible = False 'a3
                    Label3.Visible = False 'a4
                    Label4.Visible = False 'b4
                    Label5.Visible = False 'b5
                    lblC1.Visible = False
                    lblA3.Visible = False
                    lblA4.Visible = False
                    lblB4.Visible = False
                    lblB5.Visible = False

                    lblStepLaser.Location = New Point(lblStepLaser.Location.X, Label1.Location.Y)
                    lblLaser.Location = New Point(lblLaser.Location.X, lblC1.Location.Y)

                    lbl_IOname.Location = New Point(lbl_IOname.Location.X, Label2.Location.Y)
                    lbl_IOvalue.Location = New Point(lbl_IOvalue.Location.X, lblA3.Location.Y)

                    MyState = States._09_SCANNER

                ElseIf Opt.Desensitizer.NoDesensitizer Then
                    StatMessage &= "Magnet assembly (X7) - N/A"
                    lblStep1.Text = "Magnet assembly (X7) ...."
                    lblC0.Text = "N/A"
                    StatMessage &= vbCrLf

                    lblC0.ForeColor = Color.LimeGreen

                    Label1.Visible = False 'c1
                    Label2.Visible = False 'a3
                    Label3.Visible = False 'a4
                    Label4.Visible = False 'b4
                    Label5.Visible = False 'b5
                    lblC1.Visible = False
                    lblA3.Visible = False
                    lblA4.Visible = False
                    lblB4.Visible = False
                    lblB5.Visible = False

                    lblStepLaser.Location = New Point(lblStepLaser.Location.X, Label1.Location.Y)
                    lblLaser.Location = New Point(lblLaser.Location.X, lblC1.Location.Y)

                    lbl_IOname.Location = New Point(lbl_IOname.Location.X, Label2.Location.Y)
                    lbl_IOvalue.Location = New Point(lbl_IOvalue.Location.X, lblA3.Location.Y)

                    MyState = States._09_SCANNER
                Else

                    lblC0.Text = "Warming Up"
                    lblC1.Text = "-"
                    lblA3.Text = "-"
                    lblA4.Text = "-"
                    lblB4.Text = "-"
                    lblB5.Text = "-"
                    lblLaser.Text = "-"

                    ' StatMessage is only cleared on this branch. The X7 and NoDesensitizer
                    ' branches append to whatever Start or Repeat left.
                    StatMessage = ""
                    ' Starting from zero makes _01A_WAIT wait 3000 ms; with a 100 ms interval it
                    ' proceeds on the 30th tick.
                    timeout = 0
                    btnRepeat.Visible = False
                    MyState = States._01A_WAIT

                End If

            Case States._01A_WAIT
                r = InputAll()
                If timeout < 3000 Then Exit Sub

                If FrmDelcom.DelcomMainIOpresent Then
                    lblStatus.Text = "Delcom Okay"
                    StandAlone = False
                    lblStatus.ForeColor = Color.LimeGreen
                ElseIf FrmDelcom.DelcomX7Dpresent Then
                    lblStatus.Text = "Delcom X7D Okay"
                    StandAlone = False
                    lblStatus.ForeColor = Color.LimeGreen
                Else
                    If Not DeviceOnline Then
                        lblStatus.Text = "No Device Attached"
                        lblStatus.ForeColor = Color.Red
                    Else
                        lblStatus.Text = "DLP Device Okay"
                        lblStatus.ForeColor = Color.LimeGreen
                    End If
                End If
                StatMessage &= lblStatus.Text
                ' The motor is switched on before the baselines are read, and each travel test
                ' then waits for its input to flip away from that reading.
                OutputPin(IOpin.A5_motor_magmover, True)

                r = InputAll()
                u = InputPin(IOpin.C0_end_of_travel_front)
                w = InputPin(IOpin.C1_end_of_travel_rear)

                ' Restarting the count gives the C0 test its own 5000 ms window.
                timeout = 0
                lblC0.Text = "Testing"
                StatMessage &= "Travel Limit Switch C0 - "
                lblC0.ForeColor = Color.White
                MyState = States._02_Test_Travel_Limit_C0

            Case States._02_Test_Travel_Limit_C0
                cnt = cnt + 1
                ' With no device, the test is marked Not Used without reading any input.
                If Not DeviceOnline Then
                    lblC0.Text = "Not Used " & cnt
                    lblC0.ForeColor = Color.Green
                    StatMessage &= "Not Used" & vbCrLf
                    MyState = States._02A_MAKESURE_C0_IS_ON
                    Exit Sub
                End If

                If timeout > 5000 Then

                    lblC0.Text = "Failed " & cnt
                    lblC0.ForeColor = Color.Red
                    StatMessage &= "FAILED" & vbCrLf
                    MyState = States._02A_MAKESURE_C0_IS_ON
                    Exit Sub
                End If

                r = InputAll()
                If (r And 1) <> 0 Then
                    z = True
                Else
                    z = False
                End If

                ' The test passes when bit value 1 of the input mask differs from baseline u; for
                ' example, if u is False and the bit is set, z is True and the result is Okay.
                If z = Not u Then
                    lblC0.Text = "Okay"
                    StatMessage &= "OKAY" & vbCrLf
                    lblC0.ForeColor = Color.LimeGreen
                    MyState = States._02A_MAKESURE_C0_IS_ON
                Else
                    Exit Sub
                End If
            Case States._02A_MAKESURE_C0_IS_ON
                'technically this shouldn't be necessary, given the previous state, but just in case one of the conditions on the previous state were to change, this state will just double check the condition one last time before moving on.
                r = InputAll()
                ' This state is left when bit value 1 is set or timeout exceeds 5000. Because
                ' timeout is not reset on entry, a C0 failure that already passed 5000 moves on at
                ' once.
                If (r And 1) <> 0 Then z = True Else z = False
                ' This refreshed w, not the one read in _01A_WAIT, is the baseline the C1 test
                ' compares against.
                If (r And 2) <> 0 Then w = True Else w = False

                If z = True Then
                    MyState = States._03
                Else
                    If timeout > 5000 Then MyState = States._03
                End If
            Case States._03
                ' Resetting timeout and cnt here gives C1 its own 5000 ms window and a tick count
                ' that starts over.
                timeout = 0
                cnt = 0
                lblC1.Text = "Testing"
                StatMessage &= "Travel Limit Switch C1 - "
                lblC1.ForeColor = Color.White
                MyState = States._04_Test_Travel_Limit_C1

            Case States._04_Test_Travel_Limit_C1
                cnt = cnt + 1
                If Not DeviceOnline Then
                    lblC1.Text = "Not Used " & cnt
                    lblC1.ForeColor = Color.Green
                    StatMessage &= "Not Used" & vbCrLf
                    MyState = States._04A_DONE
                    Exit Sub
                End If

                If timeout > 5000 Then
                    lblC1.Text = "Failed " & cnt
                    StatMessage &= "FAILED" & vbCrLf
                    lblC1.ForeColor = Color.Red
                    MyState = States._04A_DONE
                    Exit Sub
                End If

                Dim CFlg As Boolean = False
                r = InputAll()
                If (r And 2) <> 0 Then CFlg = True

                ' Passes when bit value 2 differs from w and reports the elapsed count; a pass on
                ' the tick where timeout reaches 1200 reads "Okay (1200 ms)".
                If CFlg = Not w Then
                    lblC1.Text = "Okay" & " (" & timeout & " ms)"
                    StatMessage &= "OKAY" & " (" & timeout & " ms)" & vbCrLf
                    lblC1.ForeColor = Color.LimeGreen
                    MyState = States._04A_DONE
                Else
                    Exit Sub
                End If

            Case States._04A_DONE
                ' The motor is switched off before the magnet outputs are tested.
                OutputPin(IOpin.A5_motor_magmover, False)
                ' With ac at 30, each REST state exits on 29 ticks, moves on at the 30th, and the
                ' current is measured on the 31st tick after the output is energized.
                ac = 30
                MyState = States._04B_REST

                StatMessage &= "Magnet Output A3 (AC Side) - "
                lblA3.Text = "Testing"
                lblA3.ForeColor = Color.White
                OutputPin(IOpin.A3_ac_mag_side, True)
            Case States._04B_REST
                ac = ac - 1
                If ac > 0 Then Exit Sub

                MyState = States._05_ACSIDE
            Case States._05_ACSIDE
                ' Each measuring state switches its own output off before energizing the next one,
                ' so only one magnet output is on during any reading. AC outputs need at least 100
                ' and DC outputs at least 20, in the raw units GetAverageCurrent returns.
                AvgAmperage = GetAverageCurrent()

                If AvgAmperage < 100 Then
                    lblA3.Text = "(" & AvgAmperage & ") Failed"
                    StatMessage &= "(" & AvgAmperage & ") FAILED" & vbCrLf
                    lblA3.ForeColor = Color.Red
                Else
                    lblA3.Text = "(" & AvgAmperage & ") Okay"
                    StatMessage &= "(" & AvgAmperage & ") OKAY" & vbCrLf
                    lblA3.ForeColor = Color.LimeGreen
                End If
                OutputPin(IOpin.A3_ac_mag_side, False)
                ac = 30
                MyState = States._05_REST

                StatMessage &= "Magnet Output A4 (DC Side) - "
                lblA4.Text = "Testing..."
                lblA4.ForeColor = Color.White
                OutputPin(IOpin.A4_dc_mag_side, True)
            Case States._05_REST
                ac = ac - 1
                If ac > 0 Then Exit Sub

                MyState = States._06_DCSIDE

            Case States._06_DCSIDE
                AvgAmperage = GetAverageCurrent()

                If AvgAmperage < 20 Then
                    lblA4.Text = "(" & AvgAmperage & ") Failed"
                    StatMessage &= "(" & AvgAmperage & ") FAILED" & vbCrLf
                    lblA4.ForeColor = Color.Red
                Else
                    lblA4.Text = "(" & AvgAmperage & ") Okay"
                    StatMessage &= "(" & AvgAmperage & ") OKAY" & vbCrLf
                    lblA4.ForeColor = Color.LimeGreen
                End If
                OutputPin(IOpin.A4_dc_mag_side, False)
                ac = 30
                MyState = States._06_REST

                StatMessage &= "Magnet Output B4 (AC Bottom) - "
                lblB4.Text = "Testing"
                lblB4.ForeColor = Color.White
                OutputPin(IOpin.B4_ac_mag_bottom, True)
            Case States._06_REST
                ac = ac - 1
                If ac > 0 Then Exit Sub

                MyState = States._07_ACBOTTOM

            Case States._07_ACBOTTOM
                AvgAmperage = GetAverageCurrent()

                If AvgAmperage < 100 Then
                    lblB4.Text = "(" & AvgAmperage & ") Failed"
                    StatMessage &= "(" & AvgAmperage & ") FAILED" & vbCrLf
                    lblB4.ForeColor = Color.Red
                Else
                    lblB4.Text = "(" & AvgAmperage & ") Okay"
                    StatMessage &= "(" & AvgAmperage & ") OKAY" & vbCrLf
                    lblB4.ForeColor = Color.LimeGreen
                End If

                OutputPin(IOpin.B4_ac_mag_bottom, False)
                ac = 30
                MyState = States._07_REST

                StatMessage &= "Magnet Output B5 (DC Bottom) - "
                lblB5.Text = "Testing"
                lblB5.ForeColor = Color.White
                OutputPin(IOpin.B5_dc_mag_bottom, True)
            Case States._07_REST
                ac = ac - 1
                If ac > 0 Then Exit Sub

                MyState = States._08_DCBOTTOM

            Case States._08_DCBOTTOM
                AvgAmperage = GetAverageCurrent()

                If AvgAmperage < 20 Then
                    lblB5.Text = "(" & AvgAmperage & ") Failed"
                    StatMessage &= "(" & AvgAmperage & ") FAILED" & vbCrLf
                    lblB5.ForeColor = Color.Red
                Else
                    lblB5.Text = "(" & AvgAmperage & ") Okay"
                    StatMessage &= "(" & AvgAmperage & ") OKAY" & vbCrLf
                    lblB5.ForeColor = Color.LimeGreen
                End If

                OutputPin(IOpin.B5_dc_mag_bottom, False)

                MyState = States._09_SCANNER

            Case States._09_SCANNER
                ' The report page is produced before the laser result is added to StatMessage.
                Call modEmailDiags.GenerateReport() 'generate a page of report data
                StatMessage &= "Laser Scanner - "
                ' A failed laser test is shown as "NA" in green, not as a failure.
                If frmNet.LaserTest() = True Then
                    lblLaser.Text = "Okay"
                    StatMessage &= "Okay" & vbCrLf
                    lblLaser.ForeColor = Color.LimeGreen
                Else
                    lblLaser.Text = "NA"
                    lblLaser.ForeColor = Color.LimeGreen
                    StatMessage &= "NA" & vbCrLf
                End If

                MyState = States._10_IO_INSTALLED
            Case States._10_IO_INSTALLED
                StatMessage &= "IO Installed - "

                strIO = ""

                ' Names are joined with commas in this fixed order; for example, main IO plus X7
                ' gives "DelcomIO,X7".
                If FrmDelcom.DelcomMainIOpresent Then strIO = strIO & "DelcomIO"
                If FrmDelcom.DelcomCaseOpenerPresent Then
                    If strIO <> "" Then strIO = strIO & ","
                    strIO = strIO & "DelcomCase"
                End If

                If FrmDelcom.DelcomX7present Then
                    If strIO <> "" Then strIO = strIO & ","
                    strIO = strIO & "X7"
                End If
                If FrmDelcom.DelcomX7Dpresent Then
                    If strIO <> "" Then strIO = strIO & ","
                    strIO = strIO & "X7D "
                End If
                If strIO = "" Then strIO = "None found"

                lbl_IOvalue.Text = strIO
                lbl_IOvalue.ForeColor = Color.LimeGreen

                StatMessage &= strIO & vbCrLf
                btnDone.Enabled = True
                btnEmailRpt.Enabled = True

                ' Stopping the timer here ends the run. Done and Email only become usable once
                ' every step has finished.
                MyState = States._00_Inactive
                tmrResponse.Enabled = False

                ' In auto mode the report is sent and the form is left without waiting for the
                ' user.
                If AutoReport = True Then
                    Evt("timer tick", "frmDiags", "About to send mail")
                    SendEmail()
                    GotoFormCard()
                Else
                    btnRepeat.Visible = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Takes 10 readings of analog input 1, 10 ms apart, blocking the UI thread for about 100 ms.
    ''' The "/" gives a Double that is rounded to even when stored in an Integer, so a total of 1005
    ''' gives 100 and 1015 gives 102.
    ''' </summary>
    Private Function GetAverageCurrent() As Integer

        Dim total, avg As Integer
        total = 0
        For i = 1 To 10
            System.Threading.Thread.Sleep(10)
            total = total + AnalogInput(1)
        Next
        avg = total / 10
        Return avg

    End Function

    ''' <summary>
    ''' Switches all outputs off and marks the state machine inactive before handing control to
    ''' frmCard. DoEvents lets the newly shown form paint.
    ''' </summary>
    Sub GotoFormCard()
        Evt("GotoFormCard", "frmDiags", "exit")
        OutputAllOff()
        MyState = States._00_Inactive
        frmNet.BarcodeDupesOkay = False
        frmCard.Start()
        frmCard.Show()
        Application.DoEvents()
    End Sub
    'This receives the scanned barcode and injects it into the proper data entry field
    Private Sub frmStep1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Static, so the buffer lasts across keystrokes and diagnostic runs and is cleared only on
        ' Enter.
        Static strScan As String = ""
        ' frm_Load places btnSend just past the right edge, so focus rests on a control that is
        ' off screen.
        btnSend.Focus()

        Select Case e.KeyValue

            ' End stops the process at once. Form closing handlers do not run, so the outputs are
            ' switched off first.
            Case Keys.Escape 'Escape key pressed? Exit the application
                AllOutputsOff()
                End

            ' The whole buffer goes to frmNet.InsertBarcode, even when it is empty.
            Case Keys.Enter
                'update the current screen
                'Enter key pressed. Inject the barcode into the form, then reset the buffer
                frmNet.InsertBarcode(strScan)
                strScan = ""

            Case Keys.Back
                'Backspace key pressed. remove last character from string.
                If Len(strScan) > 0 Then strScan = Mid(strScan, 1, Len(strScan) - 1)

            Case Keys.ShiftKey, Keys.ControlKey, Keys.Menu
                'modifier keys add no character

            Case Keys.NumPad0 To Keys.NumPad9
                ' Numpad key codes 96 to 105 minus 48 give the digit characters; NumPad5 is 101,
                ' so "5" is appended.
                strScan = strScan & Chr(e.KeyValue - 48)


            ' Other keys are appended by key code, so letter keys give upper-case characters;
            ' Keys.A is 65 and gives "A".
            Case Else
                'append latest character to buffer
                strScan = strScan & Chr(e.KeyValue)

        End Select
        ' Marking the key handled and suppressing KeyPress keeps it from reaching the focused
        ' control.
        e.Handled = True
        e.SuppressKeyPress = True
    End Sub

    ''' <summary>
    ''' Clears the report, resets the report label and Email button, shows the form and starts the
    ''' timer in _01_Initialize. timeout is reset later, in Initialize's warm-up branch.
    ''' </summary>
    Public Sub Start(Optional AutoGenerated As Boolean = False)

        UserExit = False
        AutoReport = AutoGenerated
        StatMessage = ""

        lblReportSent.Visible = False
        btnEmailRpt.Enabled = False
        PatronTimeElapsed = 0
        Me.Show()
        Me.BringToFront()
        lblComputerID.Text = "Computer ID: " & ComputerID

        MyState = States._01_Initialize
        tmrResponse.Enabled = True
    End Sub

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps the focus-holding button off screen but still enabled for focus.
        btnSend.Left = Me.Width + 5

        If FlagFullScreen Then
            If Not Opt.Options.DisplayMouse Then Cursor.Hide()
            FullScreen(Me)
        End If
    End Sub

    ''' <summary>
    ''' Switches off the five outputs the test drives; Escape and Done call it so nothing stays
    ''' energized when the form is left.
    ''' </summary>
    Public Sub AllOutputsOff()
        OutputPin(IOpin.A5_motor_magmover, False)
        OutputPin(IOpin.A3_ac_mag_side, False)
        OutputPin(IOpin.A4_dc_mag_side, False)
        OutputPin(IOpin.B4_ac_mag_bottom, False)
        OutputPin(IOpin.B5_dc_mag_bottom, False)

    End Sub

    Private Sub btnDone_Click(sender As System.Object, e As System.EventArgs) Handles btnDone.Click
        AllOutputsOff()
        Evt("btnDone Click", "frmDiags", "User touched Done")
        GotoFormCard()
        ' Set only after GotoFormCard has already shown frmCard.
        UserExit = True
    End Sub

    Private Sub btnEmailRpt_Click(sender As System.Object, e As System.EventArgs) Handles btnEmailRpt.Click
        SendEmail()
    End Sub

    ''' <summary>
    ''' The status label is painted with Refresh and DoEvents before ReportHome runs, because that
    ''' call blocks the UI.
    ''' </summary>
    Private Sub SendEmail()
        lblReportSent.Text = "The report is being sent " & vbCr & "to your GalviRio service provider for analysis." & vbCr & "Thank you."
        lblReportSent.Visible = True
        btnEmailRpt.Enabled = False
        lblReportSent.Refresh()
        Application.DoEvents()

        modEmailDiags.DiagsMessage = StatMessage 'This is for reporting to GalviRio service
        ' An empty reply means the send succeeded; any other text is shown as the result.
        Dim Msg As String = modEmailDiags.ReportHome(AutoReport)

        If Msg = "" Then
            lblReportSent.Text = "The report was sent successfully." & vbCr & "Thank you."
        Else
            lblReportSent.Text = Msg
        End If
    End Sub

    Private Sub lblStatus_Click(sender As System.Object, e As System.EventArgs) Handles lblStatus.Click

    End Sub

    ''' <summary>
    ''' Restarts from _01_Initialize with an empty report; the labels are reset again there if the
    ''' warm-up branch runs.
    ''' </summary>
    Private Sub btnRepeat_Click(sender As System.Object, e As System.EventArgs) Handles btnRepeat.Click
        StatMessage = ""
        MyState = States._01_Initialize
        tmrResponse.Enabled = True
    End Sub
End Class
