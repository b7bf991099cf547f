' Starts the other device and network forms, reads a serial barcode scanner and runs the "L"
' channel SIP conversation. Scanner text arrives in TmrBarcode_Tick and is split at carriage
' returns. InsertBarcode then stores it in a ring buffer over slots 0 to 50, with a 10-second
' duplicate check, and callers take it out through BarCodeRead. SIPsend either answers locally
' through FakeSend or hands the message to FrmNetSip2, and tmrSIP_Tick later collects the reply,
' sets SIPreplyReady and sends hello or keep-alive messages when the line is quiet. Other timers
' watch the IO module, toggle a pin and trigger a timed system shutdown, and EndProgram and
' systemshutdown switch outputs off before the process ends.
Imports GalviRio.Opt
Imports GalviRio.Opt.Options
Imports System.IO
Imports System.Net.Sockets
Imports GalviRio.sip.globals

Public Class frmNet


    ''' <summary>
    ''' Windows sends this message when the session is ending, at logoff or shutdown, and WndProc
    ''' reacts to it.
    ''' </summary>
    Const WM_QUERYENDSESSION As Integer = &H11

    ''' <summary>
    ''' Receives the reply text from FrmNetSip2.GetReply for channel "L" before RespAnalyze parses
    ''' it.
    ''' </summary>
    Dim Sip2rxbuf As String

    ''' <summary>
    ''' SIPsend clears it, and it is set once a reply has been analysed: at once for a locally
    ''' answered request, or later in tmrSIP_Tick.
    ''' </summary>
    Public SIPreplyReady As Boolean

    ''' <summary>
    ''' Saved by SIPsend so the reply handled later in tmrSIP_Tick is analysed with the flag the
    ''' request was sent with; a later SIPsend overwrites it.
    ''' </summary>
    Dim _PreservePatronInfo As Boolean = False
    ''' <summary>
    ''' Seconds since the last SIP send or reply, counted by tmrSIP_Tick. Starting at 35 rather than
    ''' 0 means the first tick already exceeds the 2-second first-connect threshold, so the hello
    ''' goes out at once.
    ''' </summary>
    Dim _SIPinactivity As Double = 35
    ''' <summary>
    ''' The keep-alive fires once the idle count passes this value plus 2, that is after more than
    ''' 42 seconds without a send or reply.
    ''' </summary>
    Const SIPinactivityLimit As Double = 40
    ''' <summary>
    ''' True until the first reply arrives; while it is set, tmrSIP_Tick repeats the hello every 2
    ''' seconds instead of waiting for the keep-alive limit.
    ''' </summary>
    Dim _FirstConnect As Boolean = True
    Public FirstLoginSent As Boolean = False
    ''' <summary>
    ''' bcInptr is the next slot to write and bcOutptr the next slot to read. Equal pointers mean
    ''' empty, and one slot always stays unused so a full buffer differs from an empty one, leaving
    ''' room for 50 unread barcodes.
    ''' </summary>
    Dim bcInptr As Integer = 0
    Dim bcOutptr As Integer = 0
    Const bcStart As Integer = 0
    Const bcEnd As Integer = 50
    ''' <summary>
    ''' Only indices bcStart to bcEnd are used; BarcodeTime holds the moment each slot was written,
    ''' for the duplicate window.
    ''' </summary>
    Dim BarcodeBuffer(bcEnd + 1) As String
    Dim BarcodeTime(bcEnd + 1) As Date
    ''' <summary>
    ''' When True, a repeated barcode is still stored, although BarcodeDupe is set all the same.
    ''' </summary>
    Public BarcodeDupesOkay As Boolean = False
    Public LastPatronID As String = ""
    Public LastItemID As String = ""

    ''' <summary>
    ''' Created with the form, so the sound file path is fixed by MediaFolder at that moment.
    ''' </summary>
    Dim ss As System.Media.SoundPlayer = New System.Media.SoundPlayer(MediaFolder & "scanner_beep.WAV") 'usb speaker

    Private _DupeFlag As Boolean = False

    Private _BarcodeLaserIsOn As Boolean = False 'laserlight
    ''' <summary>
    ''' Tracks the state last requested through BarcodeLaserLightOn or BarcodeLaserLightOff.
    ''' </summary>
    Dim laser_should_be_on As Boolean = True

    ''' <summary>
    ''' Holds serial text not yet ended by a carriage return, so a barcode split across several
    ''' reads is joined before it is taken out.
    ''' </summary>
    Dim buf As String  ' continualbuffer  the serial data arrives in random times and pieces,  there is no beginning ending except "return"  xD    ' i want to set buffer so the system will automatically empty the buffer on program start up
    Dim Barcode As String
    ''' <summary>
    ''' Tick countdown for TmrBarcode: -1 means nothing is scheduled, and when it reaches 0 the
    ''' laser is switched on.
    ''' </summary>
    Dim _BarcodeDelayTurnOn As Integer = -1

    ''' <summary>
    ''' Set by the probe in BarcodeLaserLightOn; the methods that write scanner commands pick their
    ''' command set from this value.
    ''' </summary>
    Enum Laser_Types
        Unknown
        MS820  'the barcode reader which can NOT keep light on, it has to be pulsed on/off
        BL700  ' the barcode reader which can keep the light stayon   
    End Enum
    Dim Laser_Type As Laser_Types = Laser_Types.Unknown
    ''' <summary>
    ''' Read by TmrBarcode_Tick to decide whether a BL700 gets its laser switched back on after each
    ''' scan.
    ''' </summary>
    Dim _BarcodeKeepLightOn As Boolean = False

    ''' <summary>
    ''' TimeOn counts ticks of tmtIOoutblink since start; TimeOfLastErr counts ticks while the IO
    ''' device is offline, as handled there.
    ''' </summary>
    Public TimeOn As Long = 0
    Public TimeOfLastErr As Long = 0

    ''' <summary>
    ''' The base handler runs first so normal message processing is kept; on a session-end query the
    ''' program switches outputs off and exits.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If m.Msg = WM_QUERYENDSESSION Then
            EndProgram()
        End If
    End Sub

    ''' <summary>
    ''' Opens IO, opens the scanner port and probes the laser, then starts each dependent form in
    ''' turn, with frmCard after FrmOffline. On a full-screen Wednesday with diagnostic auto-report
    ''' on, the first run that day writes a marker file, starts diagnostics and returns early. That
    ''' early return skips the marker cleanup and the case LED reset below.
    ''' </summary>
    Public Sub Start()

        IOmod.Open()

        SerialPort1.PortName = ScannerPortName
        ' A failed open leaves the port closed; the scanner methods check IsOpen and then send
        ' nothing.
        Try
            SerialPort1.Open()
        Catch ex As Exception
        End Try

        ' Must follow the port open, because the laser type probe needs an open port and is also
        ' where TmrBarcode is first enabled.
        BarcodeLaserLightOn()
        If FlagDebugMode = True Then
            Me.Show()
        End If

        IOmod.Open()

        FrmOffline.Start(False)
        frmRFID.Start(False)
        frmCoin.Init(False)

        FrmNetSip2.Start(False)
        frmTCPserver.Start(False)
        FrmUpdateGet.Start(False)
        frmDatabase.Start(False)
        FrmRFIDpoll.Start(False)
        frmCreditCardMagtek.Start(False)
        frmCard.Start()   'uses offline
        FrmDelcom.Start(False)
        frmDelcomX7.Start(False)
        frmWebservice.Start(False)
        frmInnovative.Start(False)
        If Library = Libraries.Braridex Then
            frmTechNetepay.Start(False)
        End If


        If FlagFullScreen = True Then
            If Today.DayOfWeek = DayOfWeek.Wednesday Then  'if today is wednesday
                Try
                    ' The marker file limits the diagnostic report to one run per Wednesday, even
                    ' if the program restarts that day.
                    If File.Exists(DataFolder & "Wednesday.txt") = False Then ' create a wednesday file, if the file doesn't exist
                        If Options.DiagAutoReport = True Then
                            CreateWednesdayFile()
                            FrmDiags.Start(True)
                            Exit Sub
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        End If

        ' Removing the marker on any other day lets the next Wednesday produce a report again.
        If Today.DayOfWeek <> DayOfWeek.Wednesday Then 'if today is NOT wednesday
            Try
                If File.Exists(DataFolder & "Wednesday.txt") = True Then ' delete the , the file since wednesday is passed
                    File.Delete(DataFolder & "Wednesday.txt")
                End If
            Catch
            End Try
        End If

        FrmDelcom.CaseOpenerLED(False)

    End Sub

    Sub CreateWednesdayFile()
        Try
            ' Append mode means a second call on the same day adds the three lines again rather
            ' than replacing them.
            Dim fs As FileStream = New FileStream(Path.Combine(DataFolder, "Wednesday.txt"), FileMode.Append, FileAccess.Write)
            Using fs
                Using writer As StreamWriter = New StreamWriter(fs)
                    writer.Write("Today is Wednesday." & vbCrLf)
                    writer.Write("This file is Generated on Wednesdays to indicate that a automatic" & vbCrLf)
                    writer.Write("diagnostic report was generated for debugging purposes." & vbCrLf)
                    writer.Close()
                End Using
                fs.Close()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears SIPreplyReady and the idle counter, then either answers at once or queues the
    ''' message. With Fake set, FakeSend's reply is analysed synchronously when no ILS is
    ''' configured, demo items are on, or Fake matches one of two listed values. Otherwise the
    ''' message goes to FrmNetSip2 on channel "L", and tmrSIP_Tick picks up the reply.
    ''' </summary>
    Public Sub SIPsend(ByVal a As String, Optional ByVal PreservePatronInfo As Boolean = False)

        _PreservePatronInfo = PreservePatronInfo 'hack for emulator

        SIPreplyReady = False
        _SIPinactivity = 0

        frmDatabase.Request = a

        Dim NoResponseNecessary As Boolean = False
        If Fake <> "" Then
            If Options.ILS = ILStypes.None Or Opt.Barcode.DemoItems = True Then
                NoResponseNecessary = True
            End If
            If Fake = "31724011081104" Then
                NoResponseNecessary = True
            End If
            If Fake = "31724011818711" Then
                NoResponseNecessary = True
            End If
        End If

        If NoResponseNecessary = True Then
            sip.globals.RespAnalyze(FakeSend(a), False)
            SIPreplyReady = True
        Else

            FrmNetSip2.SIPsend("L", a)

        End If

    End Sub

    ''' <summary>
    ''' On each tick it collects any reply, then updates the idle count. The count is held at 0
    ''' while frmCard is in its inactive state, so no hello or keep-alive is sent then.
    ''' </summary>
    Private Sub tmrSIP_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSIP.Tick


        ' A return of Okay means a reply for channel "L" is in Sip2rxbuf. The reply is analysed with
        ' the PreservePatronInfo value saved by the last SIPsend.
        If FrmNetSip2.GetReply("L", Sip2rxbuf) = FrmNetSip2.Stati.Okay Then
            RespAnalyze(Sip2rxbuf, _PreservePatronInfo)
            SIPreplyReady = True
            FrmOffline.Offline = False
            _FirstConnect = False
            _SIPinactivity = 0
        End If

        If frmCard.MyState = frmCard.States.c07_Inactive Then
            _SIPinactivity = 0
        Else
            ' The count is in seconds because Interval is in milliseconds; for example, a 500 ms
            ' interval adds 0.5 per tick.
            _SIPinactivity += tmrSIP.Interval / 1000
            If _FirstConnect = True And _SIPinactivity > 2 Then
                _SIPinactivity = 0
                SipServerHello()
            End If
            ' Every SIPsend and every reply reset the count, so the keep-alive goes out only after
            ' more than 42 quiet seconds.
            If _SIPinactivity > SIPinactivityLimit + 2 Then
                _SIPinactivity = 0
                SipServerKeepAlive()
            End If

        End If

        ' Clears the on-screen log after every 1200 seconds of ticks so it does not grow without
        ' bound.
        Static TimeX As Double
        TimeX += tmrSIP.Interval / 1000
        If TimeX > 1200 Then
            TimeX = 0
            txtLog.Clear()
        End If

        ' Tick counter shown on the form as a visible sign that the timer is running.
        Static CNT As Double
        CNT += 1
        lblTimer.Text = CStr(CNT)
    End Sub
    ''' <summary>
    ''' Sends a SIP login for the ILS types listed, or for the rest a "99" message followed by the
    ''' fields "0", "120" and "2.00". Either way FirstLoginSent is set.
    ''' </summary>
    Sub SipServerHello()
        Select Case Options.ILS
            Case ILStypes.Polaris, ILStypes.TLC, ILStypes.Voyager, ILStypes.AGentVERSO, ILStypes.Koha, ILStypes.WorldShare, ILStypes.Atriuum, ILStypes.Apollo
                SIPsend(SipLogin())
            Case Else
                'just get a persons stuff
                Dim a As String
                a = "99"  'just introduce ;-)
                a = a & "0"
                a = a & "120"
                a = a & "2.00"
                SIPsend(a)
        End Select
        FirstLoginSent = True
    End Sub

    ''' <summary>
    ''' Works like SipServerHello, but fewer ILS types get a full login; the rest get the "99"
    ''' message.
    ''' </summary>
    Sub SipServerKeepAlive()
        Select Case Options.ILS
            Case ILStypes.Polaris, ILStypes.TLC, ILStypes.Koha, ILStypes.WorldShare
                SIPsend(SipLogin())
            Case Else
                'just get a persons stuff
                Dim a As String
                a = "99"  'just introduce ;-)
                a = a & "0"
                a = a & "120"
                a = a & "2.00"
                SIPsend(a)
        End Select
        FirstLoginSent = True
    End Sub

    ''' <summary>
    ''' Builds the login message: "93" and two "0" fields, then CN user, CO password and CP
    ''' location, each closed by delimiter. For AGentVERSO the CP value is the institution written
    ''' twice around a colon, e.g. "CPABC:ABC".
    ''' </summary>
    Function SipLogin() As String
        'login   
        Dim a As String
        a = "93"
        a = a & "0"
        a = a & "0"
        a = a & "CN" & Options.SIPlogin & delimiter
        a = a & "CO" & Options.SIPpassword & delimiter
        If Options.ILS = ILStypes.AGentVERSO Then
            a = a & "CP" & Options.Institution & ":" & Options.Institution & delimiter
        Else
            a = a & "CP" & Options.Institution & delimiter
        End If
        Return a
    End Function

    ''' <summary>
    ''' Produces 18 characters, the date, four spaces and the time on a 24-hour clock, in the form
    ''' "yyyyMMdd    HHmmss".
    ''' </summary>
    Function SipFixDate(ByVal tt As Date) As String
        'CENTUM 
        Dim d123 As String = Format(tt, "yyyyMMdd    HHmmss") 'only one format will work with centra and voyager
        Dim TT8 As String = "" 'eight_character_time_hh_ mm ss
        Dim TTdate As String = Format(tt, "yyyyMMdd")
        TT8 = Format(tt, "HHmmss") 'eight_character_time_hh_ mm ss
        Return TTdate & "    " & TT8
    End Function

    ''' <summary>
    ''' Returns the same text as SipFixDate, built by a single Format call.
    ''' </summary>
    Function SipFixDate_OLD(ByVal tt As Date) As String
        'CENTUM 
        Dim d123 As String = Format(tt, "yyyyMMdd    HHmmss") 'only one format will work with centra and voyager
        Return d123

    End Function

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmNetstuff_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        EndProgram()
    End Sub

    ''' <summary>
    ''' A user close only hides the form, so the timers and scanner keep running. A close for any
    ''' other reason goes ahead, and FormClosed then calls EndProgram.
    ''' </summary>
    Private Sub frmNet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Hide()
            e.Cancel = True
        End If
    End Sub

    Private Sub frmNet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtLog.Clear()
    End Sub

    Private Sub btnEmulator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmulator.Click
        frmEmulator.Show()
    End Sub

    ''' <summary>
    ''' In full-screen mode the form hides itself as soon as it is shown.
    ''' </summary>
    Private Sub frmNet_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        If FlagFullScreen = True Then
            Me.Hide()
        End If

    End Sub
    ''' <summary>
    ''' Reshapes raw card text per library before queuing it as a barcode. Dalverex and
    ''' SynevelUnivBraridex return after their own handling, and the closing Else covers every
    ''' library except SynevelUnivLanvozo.
    ''' </summary>
    Public Sub InsertPatronID(ByVal b As String)

        If Library = Libraries.Dalverex Then
            FrmNetSip2.LogEvent(FrmNetSip2.eventtypes.Unknown, b)
            FrmNetSip2.HEXdisplay(b)
            Dim index As Integer = 0
            Dim indexR As Integer = 0
            ' With no ";", InStr gives 0 and Mid(b, 1) keeps the whole text.
            index = InStr(b, ";")   'number should be at index+1
            b = Mid(b, index + 1)
            indexR = InStr(b, "?")  'index should be before this character
            ' Drops the "?" and the four characters before it. For example, after ";" the text
            ' "123456789012345678?" has "?" at 19, so 14 characters remain, and the 14-length rule
            ' below then gives "234567890".
            If b.Length > 0 And indexR > 6 Then

                b = Mid(b, 1, indexR - 5)
            End If
            If b.Length = 14 Then
                b = Mid(b, 2, 9)
            End If
            If Len(b) > 9 Then
                b = Strings.Left(b, 9)
            End If

            InsertBarcode(b)
            Exit Sub

        End If

        If Library = Libraries.SynevelUnivBraridex Then
            ' For example, "ABCDE123456789X" loses its first five characters, giving "123456789X",
            ' and is then cut to "123456789".
            If b.Length > 13 Then
                b = Mid(b, 6)
            End If
            If b.Length > 9 Then
                b = Mid(b, 1, 9)
            End If
            InsertBarcode(b)
            Exit Sub
        End If

        If Library = Libraries.SynevelUnivLanvozo Then
            'the flag needs to look at o1234567 or B12345678
            FrmNetSip2.LogEvent(FrmNetSip2.eventtypes.Unknown, b)
            FrmNetSip2.HEXdisplay(b)
            Dim index As Integer = 0
            Try
                index = InStr(b, ";")   'number should be at index+1 
                ' Skips the ";" and the character after it and takes up to 8 characters; a result
                ' shorter than 3 is later dropped by InsertBarcode.
                b = Mid(b, index + 2, 8) ' im getting o1234567 so im droppign the frist 2 char and using the last 8, this should get the barcode
                If b.Length > 7 Then  'for some malformed card B05123?1234567="NO@ID"? ?
                End If
                InsertBarcode(b)
            Catch ex As Exception
            End Try
        Else
            InsertBarcode(b)
        End If

    End Sub

    ''' <summary>
    ''' The static last value stops a repeated scan from beeping twice in a row. Errors from the
    ''' player, such as a missing sound file, are ignored.
    ''' </summary>
    Public Sub ScannerBeep(ByVal newbarcode As String)

        Static lastbarcode As String = ""

        On Error Resume Next
        If newbarcode <> lastbarcode Then
            lastbarcode = newbarcode
            ss.Play()
        End If

    End Sub

    ''' <summary>
    ''' Stores a barcode of 3 or more characters unless the buffer is full or the barcode is a
    ''' duplicate; in those cases it is dropped without notice.
    ''' </summary>
    Public Sub InsertBarcode(ByVal b As String)

        If Len(b) >= 3 Then
            ' The buffer is full when the write pointer sits just behind the read pointer,
            ' including the wrap case of writing at bcEnd while reading at 0.
            If (bcInptr + 1 <> bcOutptr) And (bcInptr <> bcEnd Or bcOutptr <> 0) Then
                Dim dupe As Boolean = False
                ' Every slot is checked, including ones already read, so a barcode taken out less
                ' than 10 seconds ago still counts as a duplicate.
                For i = bcStart To bcEnd
                    If b = BarcodeBuffer(i) Then  'find a dupe
                        If BarcodeTime(i).AddSeconds(10) > Now Then 'if dupe is within 10 seconds
                            dupe = True     'set the dupe toggle
                            BarcodeDupe = True
                            Exit For
                        End If
                    End If
                Next
                If BarcodeDupesOkay = True OrElse dupe = False Then
                    BarcodeBuffer(bcInptr) = b
                    BarcodeTime(bcInptr) = Now
                    bcInptr += 1
                    If bcInptr > bcEnd Then
                        bcInptr = bcStart
                    End If
                End If
            End If
        End If
    End Sub

    Public Property BarcodeDupe() As Boolean
        Get
            Return _DupeFlag
        End Get
        Set
            _DupeFlag = Value
        End Set
    End Property

    Public Property BarcodeLaserIsOn() As Boolean
        Get
            Return _BarcodeLaserIsOn
        End Get
        Set
            _BarcodeLaserIsOn = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting the type back to Unknown makes BarcodeLaserLightOn probe the scanner again before
    ''' switching it on.
    ''' </summary>
    Public Sub BarcodeReset()
        Laser_Type = Laser_Types.Unknown
        BarcodeLaserLightOn()
        BarcodeClearBuffer()
    End Sub

    Public Sub BarcodeClearBuffer()
        bcInptr = 0
        bcOutptr = 0
        For i = bcStart To bcEnd
            BarcodeBuffer(i) = ""
        Next
    End Sub

    ''' <summary>
    ''' Back-dates every timestamp by secs. With secs of 10 or more nothing in the buffer counts as
    ''' a duplicate any more; with secs = 4 a stored barcode stays a duplicate for another 6
    ''' seconds.
    ''' </summary>
    Public Sub BarcodeAllowDupe(ByVal secs As Integer)
        For i = bcStart To bcEnd
            BarcodeTime(i) = Now.AddSeconds(-secs)
        Next
    End Sub
    ''' <summary>
    ''' Restarts the full 10-second duplicate window for every barcode still in the buffer.
    ''' </summary>
    Public Sub BarcodeDupTimerReset()
        For i = bcStart To bcEnd
            BarcodeTime(i) = Now
        Next
    End Sub

    ''' <summary>
    ''' Returns "" when the buffer is empty; otherwise it takes the oldest entry. The entry is
    ''' blanked if shorter than BarcodeMinLength, or if on the checkout screen it begins with a
    ''' patron ID longer than 5 characters. "X:12345" is reordered to "12345,X", then unlisted
    ''' characters are stripped, and for Dratator the Codabar filter also runs.
    ''' </summary>
    Public Function BarCodeRead() As String 'automatically removes non print characters
        If bcInptr = bcOutptr Then
            Return ""
        End If

        Dim t As String = BarcodeBuffer(bcOutptr)
        bcOutptr += 1
        If bcOutptr > bcEnd Then
            bcOutptr = bcStart
        End If

        If Len(t) >= Options.BarcodeMinLength Then
            If Mid(t, 2, 1) = ":" Then 'fix oddity
                t = Mid(t, 3) & "," & Mid(t, 1, 1)
            End If

            'avoid double checkout problem
            If Patron.ID.Length > 5 Then
                If CurrentScreen = Screens.frmCheckout Then
                    ' Keeps a patron card scanned again on the checkout screen from being treated
                    ' as an item.
                    If Strings.Left(t, Patron.ID.Length) = Patron.ID Then
                        t = ""
                    End If
                End If
            End If

        Else
            t = ""
        End If

        t = RemoveNonPrintable(t)
        If Library = Libraries.Dratator Then
            t = RemoveCodabarStartStop(t)
        End If
        Return t
    End Function

    ''' <summary>
    ''' Keeps only comma, digits, letters, plus and space. Characters are compared in upper case but
    ''' kept in their original case, so "Ab-1:" becomes "Ab1".
    ''' </summary>
    Public Function RemoveNonPrintable(ByVal a As String) As String

        Dim N As String = ""
        For i = 1 To Len(a)
            Dim C As String = Mid(a, i, 1)
            If InStr(",0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ+ ", C.ToUpper) Then
                N = N & C
            End If
        Next

        Return N
    End Function

    ''' <summary>
    ''' Keeps comma, digits, F, R and space, which removes Codabar start and stop letters such as A
    ''' and B: "A123456B" becomes "123456".
    ''' </summary>
    Public Function RemoveCodabarStartStop(ByVal a As String) As String
        Dim N As String = ""
        For i = 1 To Len(a)
            Dim C As String = Mid(a, i, 1)
            If InStr(",0123456789FR ", C.ToUpper) Then
                N = N & C
            End If
        Next
        Return N
    End Function

    ''' <summary>
    ''' Empties the buffer and schedules BarcodeLaserLightOn through TmrBarcode; counting down from
    ''' 20, the call runs on the 21st tick.
    ''' </summary>
    Public Sub LaserStayOff()
        BarcodeClearBuffer()
        _BarcodeDelayTurnOn = 20
    End Sub

    ''' <summary>
    ''' Each tick first handles the scheduled laser turn-on, then reads the serial port and takes
    ''' out at most one barcode. Any further complete barcodes left in buf are handled on later
    ''' ticks, even if no new data arrives.
    ''' </summary>
    Private Sub TmrBarcode_Tick(sender As System.Object, e As EventArgs) Handles TmrBarcode.Tick

        If _BarcodeDelayTurnOn >= 0 Then
            If _BarcodeDelayTurnOn = 0 Then
                BarcodeLaserLightOn()
            End If
            _BarcodeDelayTurnOn -= 1
        End If

        Try
            If SerialPort1.IsOpen = True Then

                Dim received As String = SerialPort1.ReadExisting
                If received <> "" Then
                    Dim logText As String

                    ' Shows CR and LF as visible tags so line endings can be seen in the log.
                    logText = received.Replace(Chr(13), "<CR>")
                    logText = logText.Replace(Chr(10), "<LF>")

                    txtLog.AppendText("ser:" & logText & vbCrLf)
                End If

                buf = buf + received
                ' A buffer grown past 1000 characters without a carriage return is discarded
                ' whole, including the text that just arrived.
                If Len(buf) > 1000 Then
                    buf = ""
                End If

                ' With LF removed, a scanner ending lines with CR alone or with CR LF is handled
                ' the same way.
                buf = buf.Replace(Chr(10), "") ' remove Line Feed - no need to detect both/either
                Dim index As Integer = InStr(buf, Chr(13)) ' look for return
                If index <> 0 Then
                    Dim Barcode As String
                    Barcode = Mid(buf, 1, index - 1)
                    buf = Mid(buf, index + 1)
                    InsertBarcode(Barcode)
                    If DisplayScannerBeep = True Then ScannerBeep(Barcode)

                    If Laser_Type = Laser_Types.BL700 Then   'the laser must be turned back on each time
                        If BarcodeKeepLightOn Then
                            ' Schedules the laser back on after 6 more ticks, through the
                            ' countdown at the top of this handler.
                            _BarcodeDelayTurnOn = 6
                        End If
                    End If

                End If
            End If

        Catch
            'device is deamian
        End Try

    End Sub

    ''' <summary>
    ''' The flags are cleared even when the port is closed, so they show the request rather than the
    ''' device state.
    ''' </summary>
    Public Sub BarcodeLaserLightOff()

        If SerialPort1.IsOpen = True Then
            If Laser_Type = Laser_Types.BL700 Then
                SerialPort1.Write("LOFF" & Chr(13))
            Else
                SerialPort1.Write("<I>")
            End If
        End If
        BarcodeLaserIsOn = False
        laser_should_be_on = False

    End Sub

    ''' <summary>
    ''' On the first call with an open port it probes the scanner: it assumes MS820, sends the query
    ''' twice 200 ms apart, and switches to BL700 if the reply contains "OK". The probe blocks the
    ''' calling thread for about 400 ms, and any scanner that answers otherwise is treated as MS820.
    ''' It then sends the matching laser-on commands, and the flags are set True even when the port
    ''' is closed.
    ''' </summary>
    Public Sub BarcodeLaserLightOn()

        'for most scanner mode is 2 
        ' for the ms820, mode is ?

        'check the type of the laser

        Dim WeAreOffNow As Boolean = False
        Select Case frmCard.MyState
            Case frmCard.States.c07_Inactive
                WeAreOffNow = True
            Case Else
        End Select


        If SerialPort1.IsOpen = True Then

            If Laser_Type = Laser_Types.Unknown Then

                Laser_Type = Laser_Types.MS820
                SerialPort1.Write(Chr(27) & "BCLR" & Chr(13))
                System.Threading.Thread.Sleep(200)
                SerialPort1.Write(Chr(27) & "BCLR" & Chr(13))
                System.Threading.Thread.Sleep(200)
                Dim X As String = SerialPort1.ReadExisting
                If InStr(X, "OK") Then
                    Laser_Type = Laser_Types.BL700
                End If

                TmrBarcode.Enabled = True
            End If

            If Laser_Type = Laser_Types.BL700 Then
                SerialPort1.Write(Chr(27) & "LON" & Chr(13))
                System.Threading.Thread.Sleep(100)
                SerialPort1.Write(Chr(27) & "LON" & Chr(13))
            Else
                SerialPort1.Write("<H>")
                SerialPort1.Write("<KE>")
                SerialPort1.Write("<KE35>")
            End If

        End If
        BarcodeLaserIsOn = True
        laser_should_be_on = True

    End Sub


    Property BarcodeKeepLightOn() As Boolean
        Get
            Return _BarcodeKeepLightOn
        End Get
        Set
            _BarcodeKeepLightOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Drives the DTR line only for a BL700; for any other type nothing happens.
    ''' </summary>
    Public Sub ScannerSwing(ByVal onoff As Boolean)
        If Laser_Type = Laser_Types.BL700 Then
            SerialPort1.DtrEnable = onoff
        End If

    End Sub

    ''' <summary>
    ''' Appends a carriage return; nothing is sent while the port is closed.
    ''' </summary>
    Public Sub ScannerSend(ByVal cmd As String)

        If SerialPort1.IsOpen = True Then
            SerialPort1.Write(cmd & Chr(13))
        End If

    End Sub

    ''' <summary>
    ''' Stops TmrBarcode during the query so its ReadExisting cannot take the reply, then re-enables
    ''' it whatever its earlier state. Returns True only if the reply contains "OK".
    ''' </summary>
    Public Function LaserTest() As Boolean
        Dim Ret As Boolean = False

        Try
            If SerialPort1.IsOpen = True Then
                TmrBarcode.Enabled = False
                SerialPort1.Write("BCLR" & Chr(13))
                System.Threading.Thread.Sleep(200)
                SerialPort1.Write("BCLR" & Chr(13))
                System.Threading.Thread.Sleep(200)
                Dim X As String = SerialPort1.ReadExisting
                If InStr(X, "OK") Then
                    Ret = True
                End If
                TmrBarcode.Enabled = True
            Else
                Return False
            End If
        Catch ex As Exception
            Ret = False
            TmrBarcode.Enabled = True
        End Try


        Return Ret
    End Function

    ''' <summary>
    ''' Runs for the BL700 and Unknown types, but not MS820; write errors are ignored.
    ''' </summary>
    Public Sub LaserClear()
        'only the 700 can clear
        If Laser_Type <> Laser_Types.MS820 Then
            Try

                If SerialPort1.IsOpen = True Then
                    SerialPort1.Write("BCLR" & Chr(13))
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Public Sub LaserMotorOff()
        If SerialPort1.IsOpen = True Then
            If Laser_Type = Laser_Types.BL700 Then
                SerialPort1.Write("LOFF" & Chr(13))
            Else
                SerialPort1.Write("<I>")
                SerialPort1.Write("<KF>")
            End If
        End If
    End Sub

    Public Sub LaserMotorOn()
        If SerialPort1.IsOpen = True Then
            If Laser_Type = Laser_Types.BL700 Then
                SerialPort1.Write("LON" & Chr(13))
            Else
                SerialPort1.Write("<H>")
                SerialPort1.Write("<KE>")

            End If
        End If
    End Sub
    Private Sub btnLaserOff_Click(sender As Object, e As EventArgs) Handles btnLaserOff.Click
        BarcodeLaserLightOff()
    End Sub

    Private Sub btnLaserOn_Click(sender As Object, e As EventArgs) Handles btnLaserOn.Click
        BarcodeLaserLightOn()
    End Sub

    ''' <summary>
    ''' Writes each character as two hex digits followed by a space; for example, "A" followed by CR
    ''' gives "41 0D ".
    ''' </summary>
    Public Sub HEXdisplay(ByVal a As String)

        If a <> "" Then
            Dim I As Integer
            Dim c As Integer
            Dim CBS As String
            Dim String2Display As String = ""
            For I = 1 To Len(a)
                CBS = Mid(a, I, 1)
                c = Asc(CBS)
                CBS = "00" + Hex(c)
                CBS = CBS.Substring(Len(CBS) - 2)
                String2Display = String2Display + CBS + " "
            Next
            txtLog.AppendText(String2Display & vbCrLf)
        End If
    End Sub

    ''' <summary>
    ''' Shuts down in this order: network connection, log save, laser and motor off, outputs off, IO
    ''' closed, then application exit. Both WndProc and FormClosed call it.
    ''' </summary>
    Public Sub EndProgram()
        tcpClient.Close()
        FrmNetSip2.LogSave()
        BarcodeLaserLightOff()
        LaserMotorOff()
        OutputAllOff()
        CloseIO()
        Application.Exit()
    End Sub


    ''' <summary>
    ''' Compares the current time, written as "hh:mm tt" such as "05:30 PM", with today's setting.
    ''' The match needs identical text, so the setting has to use the same 12-hour form.
    ''' </summary>
    Private Sub TmrAutoShutDown_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrAutoShutDown.Tick
        Dim ShutDownTime As String = ""
        If Options.AutoShutDown = True Then
            Select Case Today.DayOfWeek
                Case DayOfWeek.Sunday
                    ShutDownTime = Options.ShutDownSunday
                Case DayOfWeek.Monday
                    ShutDownTime = Options.ShutDownMonday
                Case DayOfWeek.Tuesday
                    ShutDownTime = Options.ShutDownTuesday
                Case DayOfWeek.Wednesday
                    ShutDownTime = Options.ShutDownWednesday
                Case DayOfWeek.Thursday
                    ShutDownTime = Options.ShutDownThursday
                Case DayOfWeek.Friday
                    ShutDownTime = Options.ShutDownFriday
                Case DayOfWeek.Saturday
                    ShutDownTime = Options.ShutDownSaturday
            End Select

            If Format(Now, "hh:mm tt") = ShutDownTime Then
                systemshutdown()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Switches the scanner and outputs off, asks Windows to shut down after 10 seconds, then End
    ''' stops this process at once.
    ''' </summary>
    Public Sub systemshutdown()
        FrmNetSip2.LogSave()
        BarcodeLaserLightOff()
        LaserMotorOff()
        OutputAllOff()
        System.Diagnostics.Process.Start("ShutDown", "-s -t 10 -c ""Shutdown at User Request""")
        End
    End Sub


    ''' <summary>
    ''' Each tick flips pin B6 and tracks how long the IO device has been offline.
    ''' </summary>
    Private Sub tmtIOoutblink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmtIOoutblink.Tick

        Static ToggleSTUSB675 As Boolean = False

        'the 675 was having and intermittent reset problem
        'the immediate solution was to toggle this pin every second to keep the device from resetting
        ToggleSTUSB675 = Not ToggleSTUSB675
        IOmod.OutputPin(IOpin.B6, ToggleSTUSB675)

        ' The first 10 ticks after start are skipped by this outage tracking.
        TimeOn += 1
        If TimeOn > 10 Then
            If DeviceOnline = False Then
                TimeOfLastErr += 1
                ' With a desensitizer present, the counter is pulled back to 1 at the first
                ' offline tick and again once it passes 3600, so at one tick per second it cycles
                ' hourly. Without one it keeps rising until the device is back online.
                If TimeOfLastErr = 1 Or TimeOfLastErr > 3600 Then   ' initial error or one hour since the last warning msg
                    If Opt.Desensitizer.NoDesensitizer = False Then
                        TimeOfLastErr = 1 ' < allow an error log entry if an error recurrs
                    End If
                End If

            Else
                TimeOfLastErr = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' While the IO device is offline, every 30th tick tries IOmod.Open and marks the device online
    ''' if that succeeds; the next online tick then restores the last output state.
    ''' </summary>
    Private Sub tmrIOcfail_Tick(sender As System.Object, ByVal e As System.EventArgs) Handles tmrIOcfail.Tick
        Static IOcheckFailureCnt As Double = 0 'this is just to count time between checks
        Static maxFailsBeforeReset As Double = 0
        Static maxFailsBeforeReport As Double = 100
        Static wasOffline As Boolean = False

        ' maxFailsBeforeReport counts down from 100 to 0, and an offline tick refills it to 100
        ' once it has reached 0.
        If maxFailsBeforeReport > 0 Then
            maxFailsBeforeReport -= 1
        End If


        If DeviceOnline = True Then
            IOcheckFailureCnt = 0
            If wasOffline = True Then
                wasOffline = False
                RestoreLastOutputState()
            End If
        Else
            ' wasOffline is True while the device is offline. RestoreLastOutputState therefore
            ' runs once, on the first online tick after an outage.
            wasOffline = True
            If maxFailsBeforeReport = 0 Then
                maxFailsBeforeReport = 100
            End If
            IOcheckFailureCnt += 1
            If IOcheckFailureCnt >= 30 Then 'seconds
                maxFailsBeforeReset += 1

                If (DeviceOnline = False) AndAlso ((IOmod.Open() = True)) Then
                    DeviceOnline = True
                End If
                IOcheckFailureCnt = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Passes a new number on each click, so ScannerBeep always treats it as a new barcode and
    ''' plays the sound.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Static cds As Double = 0
        cds += 1
        Dim a1 As String = cds.ToString
        ScannerBeep(a1)
    End Sub

End Class
