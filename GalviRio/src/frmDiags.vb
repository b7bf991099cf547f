''' <summary>
''' Builds a diagnostics report through a timer-driven state machine. Start shows the form, clears
''' the report and arms tmrResponse in the Initialize state. The first tick records which
''' desensitizer is present. The next tick appends installed IO, folders, the settings file and the
''' SIP2 log, shows the result in txtLog and stops the timer. The report text lives in StatMessage,
''' which SendEmail hands to modEmailDiags, and with AutoReport set the report is mailed and control
''' returns to frmCard without user input.
''' </summary>
Friend Class LviBar
    Public ScanCount As Decimal
    Public Bardir As Integer
    Public Bar As String
    Public Sub New(ByVal B As String)
        Bar = B
        ScanCount = 1
    End Sub
End Class

Partial Public Class FrmDiags

    ''' <summary>
    ''' States the timer walks through; in _00_Inactive every tick returns at once.
    ''' </summary>
    Public Enum States
        _00_Inactive = 0
        _01_Initialize = 1
        _01A_WAIT = 2
        _10_IO_INSTALLED = 3
    End Enum


#Region " VARIABLES "
    Dim MyState As States = States._00_Inactive
    Dim UserExit As Boolean = False
    Dim StatMessage As String = ""
    Dim PatronTimeElapsed As Double = 0
    Dim ErrorFlag As Boolean
    Dim timeout As Long = 0
    Dim cnt As Long
    Dim AutoReport As Boolean = False

#End Region

#Region " STATE MACHINE "


    ''' <summary>
    ''' Each tick advances one step, so a full report takes two ticks after Start; timeout grows by
    ''' the interval on every active tick.
    ''' </summary>
    Private Sub TmrResponse_Tick(sender As Object, e As EventArgs) Handles tmrResponse.Tick

        If MyState = States._00_Inactive Then Return
        timeout += tmrResponse.Interval

        Dim I As Integer
        Select Case MyState
            Case States._01_Initialize
                Dim DesenName As String
                DesenName = ""
                ' Checks run in priority order: a Delcom main IO board wins over an X7D, and only
                ' when neither is present is DeviceOnline consulted; StandAlone is cleared only in
                ' the two Delcom branches.
                If FrmDelcom.DelcomMainIOpresent Then
                    DesenName = "Delcom Okay"
                    StandAlone = False
                Else
                    If FrmDelcom.DelcomX7Dpresent Then
                        DesenName = "Delcom X7D Okay"
                        StandAlone = False
                    Else
                        If Not DeviceOnline Then
                            DesenName = "No Device Attached"
                        Else
                            DesenName = "DLP Device Okay"
                        End If
                    End If
                End If
                StatMessage &= "Desensitizer - " & DesenName & vbCrLf
                MyState = States._10_IO_INSTALLED
            Case States._10_IO_INSTALLED
                ' The second tick jumps past Exit Sub into the report-building code below; any
                ' other state just returns.
                GoTo TRYing
        End Select
        Exit Sub
TRYing:
        Dim IOInstalled As String
        IOInstalled = ""
        If FrmDelcom.DelcomMainIOpresent Then
            IOInstalled &= "DelcomIO"
        End If
        If FrmDelcom.DelcomCaseOpenerPresent Then
            ' Each name after the first gets a comma prefix, so main IO plus X7 gives
            ' "DelcomIO,X7".
            If IOInstalled <> "" Then IOInstalled &= ","
            IOInstalled &= "DelcomCase"
        End If
        If FrmDelcom.DelcomX7present Then
            If IOInstalled <> "" Then IOInstalled &= ","
            IOInstalled &= "X7"
        End If
        If FrmDelcom.DelcomX7Dpresent Then
            If IOInstalled <> "" Then IOInstalled &= ","
            IOInstalled &= "X7D "
        End If
        If IOInstalled = "" Then
            IOInstalled = "None found"
        End If

        StatMessage &= "IO Installed - "
        StatMessage &= IOInstalled & vbCrLf
        StatMessage &= "App Folder - "
        StatMessage &= AppFolder & vbCrLf
        StatMessage &= "Update Folder - "
        StatMessage &= UpdateFolder & vbCrLf
        StatMessage &= "Media Folder - "
        StatMessage &= MediaFolder & vbCrLf
        StatMessage &= "Settings - "
        StatMessage &= IniFilename & vbCrLf
        StatMessage &= "Recent SIP2 transactions - " & vbCrLf
        StatMessage &= FrmNetSip2.txtLog.Text & vbCrLf
        txtLog.Text = StatMessage
        btnDone.Enabled = True
        btnEmailRpt.Enabled = True

        ' Going inactive and disabling the timer here stops the report from being appended a
        ' second time.
        MyState = States._00_Inactive
        tmrResponse.Enabled = False
        ' Automatic runs mail the report and leave for the card screen straight away, so Done is
        ' never needed.
        If AutoReport Then
            Evt("timer tick", "frmDiags", "About to send mail")
            SendEmail()
            GotoFormCard()
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Averages ten readings of analog input 1 taken 10 ms apart, blocking for about 100 ms; CInt
    ''' rounds halves to even, so a total of 1005 gives 100.
    ''' </summary>
    Private Function GetAverageCurrent() As Integer
        Dim tot As Integer = 0
        For ctr As Integer = 1 To 10
            Threading.Thread.Sleep(10)
            tot += AnalogInput(1)
        Next ctr
        Return CInt(tot / 10)
    End Function


#Region " COMMON CARD STUFF "

    ''' <summary>
    ''' Turns outputs off, stops the state machine, saves the form layout, then starts and shows
    ''' frmCard and hides this form rather than closing it.
    ''' </summary>
    Sub GotoFormCard()
        Evt("GotoFormCard", "frmDiags", "exit")
        OutputAllOff()
        MyState = States._00_Inactive
        frmNet.BarcodeDupesOkay = False
        Opt.Options.SaveForm(Me)
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
    End Sub
#End Region

    Private Sub FrmStep1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' ... temporary key handle; become scanner...
        Static BarVar As String = ""
        Dim KeyCode As Double

        ' Moves focus to the off-screen send button so keystrokes do not land in other controls.
        btnSend.Focus()

        KeyCode = e.KeyValue
        ' Escape ends the whole application immediately, not just this form.
        If KeyCode = Keys.Escape Then
            ' .. escape, forced shutdown
            End
        Else
            ' .. else XMT XMT XMT here ! ****  ****
            If KeyCode = Keys.Enter Then
                ' XMT enter
                frmNet.InsertBarcode(BarVar)
                ' Enter passes the accumulated keys to frmNet as one barcode and starts a fresh
                ' one; BarVar is Static, so it survives between key events.
                BarVar = ""
                ' enter key was pressed.
            Else
                If KeyCode = Keys.Back Then
                    ' backspace
                    If Len(BarVar) > 0 Then
                        BarVar = Mid(BarVar, 1, Len(BarVar) - 1)
                    End If
                ElseIf KeyCode >= Keys.NumPad0 AndAlso KeyCode <= Keys.NumPad9 Then
                    ' Numeric keypad codes sit 48 above the digit characters, e.g. NumPad5 (101)
                    ' becomes Chr(53), "5".
                    BarVar &= Chr(KeyCode - 48)
                ElseIf KeyCode <> Keys.ShiftKey AndAlso KeyCode <> Keys.ControlKey AndAlso KeyCode <> Keys.Menu Then
                    ' ... build string.
                    BarVar &= Chr(KeyCode)
                End If
            End If
        End If
        ' Marking the key handled and suppressed keeps it from reaching any control.
        e.Handled = True
        e.SuppressKeyPress = True
    End Sub

    Sub Start(Optional ByVal AutoGenerated As Boolean = False)
        Opt.Options.GetForm(Me)
        ' Places the send button just beyond the form's right edge, out of view yet still able to
        ' take focus.
        btnSend.Left = Me.Width + 5
        UserExit = False
        AutoReport = AutoGenerated
        StatMessage = ""
        lblReportSent.Visible = False
        btnEmailRpt.Enabled = False
        PatronTimeElapsed = 0

        Me.Show()
        Me.BringToFront()
        ' Setting Initialize and enabling the timer starts report collection; the first step runs
        ' one Interval later.
        MyState = States._01_Initialize
        tmrResponse.Enabled = True


    End Sub

    Private Sub Frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If FlagFullScreen Then
            If Not Opt.Options.DisplayMouse Then
                Cursor.Hide()
            End If
            FullScreen(Me)
        End If

    End Sub

    Sub AllOutputsOff()
        OutputPin(IOpin.A5_motor_magmover, False)
        OutputPin(IOpin.A3_ac_mag_side, False)
        OutputPin(IOpin.A4_dc_mag_side, False)
        OutputPin(IOpin.B4_ac_mag_bottom, False)
        OutputPin(IOpin.B5_dc_mag_bottom, False)
    End Sub

    Private Sub BtnDone_Click(sender As Object, e As EventArgs) Handles btnDone.Click
        AllOutputsOff()
        Evt("btnDone Click", "frmDiags", "User touched Done")
        GotoFormCard()
        ' UserExit is set after GotoFormCard, so the close that follows does not go to the card
        ' screen a second time.
        UserExit = True
        Me.Close()
    End Sub

    Private Sub BtnEmailRpt_Click(sender As Object, e As EventArgs) Handles btnEmailRpt.Click
        SendEmail()
        lblReportSent.Visible = True
    End Sub

    Private Sub SendEmail()
        frmWebservice._weblog("diags", "look for e-mail")
        OldSendEmail()
        Return
    End Sub

    Private Sub OldSendEmail()
        lblReportSent.Text = "The report is being sent " & vbCr & "to your GalviRio service provider for analysis." & vbCr & "Thank you."
        lblReportSent.Visible = True
        btnEmailRpt.Enabled = False
        lblReportSent.Refresh()
        ' Lets the label repaint before ReportHome blocks the UI thread.
        Application.DoEvents()

        Dim ErrMsg As String = ""

        modEmailDiags.DiagsMessage = StatMessage
        ' An empty string from ReportHome means success; any other text is shown as the error.
        ErrMsg = modEmailDiags.ReportHome(AutoReport)
        If ErrMsg = "" Then
            lblReportSent.Text = "The report was sent successfully." & vbCr & "Thank you."
        Else
            lblReportSent.Text = ErrMsg
        End If

    End Sub

    Private Sub FrmDiags_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' The first close request is always cancelled, going to the card screen unless the user
        ' chose Done; IAmClosing is Static and never reset, so later closes are no longer
        ' cancelled here.
        Static IAmClosing As Boolean = False
        If IAmClosing = False Then
            IAmClosing = True
            If Not UserExit Then GotoFormCard()
            e.Cancel = True
        Else

        End If
    End Sub

End Class
