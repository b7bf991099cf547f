Option Explicit On
Option Strict Off

Imports GalviRio.Opt
Imports System.Security
Imports System.Windows
Imports System.Speech.Synthesis
Imports System.IO


''' <summary>
''' self-checkout
''' </summary>
Public Class frmCard

    Const WM_QUERYENDSESSION As Integer = &H11

    ''' <summary>
    ''' Used to signal back to me when a new barcode is entered.
    ''' This just says that the accumulating is done
    ''' </summary>
    Dim Entry As String = ""

    ''' <summary>
    ''' Standard text color for prompt
    ''' </summary>
    Dim NormalTextColor As Color

    ''' <summary>
    ''' Used to signal use to play the video again
    ''' </summary>
    ''' <remarks></remarks>
    Dim VideoPlayAgain As Boolean = False

    ''' <summary>
    ''' Each value picks the message shown by DisplayError. None clears the error display.
    ''' </summary>
    Public Enum Errors
        None = 0
        Invalid = 1
        Account = 2
        AccountGeneric = 3
        Login = 4
        Status = 5
        Network = 6
        NoChargePrivilege = 7
    End Enum
    'state machine state, default to ready to get login

    Public Enum States
        c01_ScanCard
        c02_WaitingLogin
        c03_WaitingStatus
        c04_WaitingPATRONinfo
        c05_Password
        c06_DisplayError
        c07_Inactive
    End Enum

    ''' <summary>
    ''' The form starts out inactive, so all its timers stay idle until Start sets c01_ScanCard.
    ''' </summary>
    Public MyState As States = States.c07_Inactive

    ''' <summary>
    ''' Used for startup to determine if I have been hidden and now showing--Check form init
    ''' </summary>
    Private NeverShown As Boolean = True

    '' check errors

    ''' <summary>
    ''' When > 0 an error is being displayed (I then then count up)
    ''' </summary>
    Dim ErrMsgTime As Double = 0

    ''' <summary>
    ''' Signals that an ERROR is showing, ie light is red, used to clear
    ''' </summary>
    Dim ErrorFlag As Boolean

    ' Server check incase it failed to signal
    ''' <summary>
    ''' Time that is up ... for net comm particularly, to timeout
    ''' </summary>
    Dim NetElapsed As Double = 0

    ''' <summary>
    ''' Max time I wait for server response for before assuming server is down
    ''' </summary>
    Const NetTimeLimit As Integer = 6000

    ''' <summary>
    ''' used as time base, years old.
    ''' </summary>
    Dim TimeSinceStartup As Double = 0

    ''' <summary>
    ''' Supports power saver
    ''' </summary>
    Dim Inactivity_Elapsed As Double = 0

    ''' <summary>
    ''' ?? Supports the account card finder
    ''' </summary>
    Dim Activity_Elapsed As Double = 0

    Dim LaserRepeat As Double = 0

    Private Declare Function GetForegroundWindow Lib "user32" () As IntPtr

    Private Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As IntPtr) As Long


    Private Sub TmrFocus_Tick(sender As Object, e As EventArgs) Handles tmrFocus.Tick


    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)

        ' The base handler runs first, then WM_QUERYENDSESSION (logoff or shutdown) shuts the
        ' program down through frmNet.
        MyBase.WndProc(m)
        If m.Msg = WM_QUERYENDSESSION Then
            frmNet.EndProgram()
        End If
    End Sub
    Private Sub FrmCard_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        btnSend.Focus()
        ' KeyPreview is on, so every keystroke, including scanner keyboard input, arrives here
        ' first. Setting e.Handled stops it from reaching any control.
        Select Case Asc(e.KeyChar)
            Case 27
                frmNet.EndProgram()
                End
            Case 13 ' enter
                If Entry <> "" Then
                    'End Card Enter
                    frmNet.InsertBarcode(Entry)
                    Entry = ""
                End If
            Case 8 ' backspace
                If Len(Entry) > 0 Then
                    ' The length check keeps Mid from being called with a length of -1 when Entry
                    ' is empty.
                    Entry = Mid(Entry, 1, Len(Entry) - 1)
                End If
            Case Else
                ' normal input here
                Dim a As String = Chr(Asc(e.KeyChar))
                ' RemoveNonPrintable can return an empty string, in which case the key adds
                ' nothing to Entry.
                a = frmNet.RemoveNonPrintable(a)
                Entry += a
        End Select
        e.Handled() = True
    End Sub
    Private Sub BtnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        ' Typed IDs are only sent once frmNet has sent its first SIP login.
        If frmNet.FirstLoginSent Then
            If Entry <> "" Then
                frmNet.InsertPatronID(Entry)
                Entry = ""
            End If
        End If
    End Sub
    Public Sub GotoFormCheckOut()
        Evt("goto", "frmcard", "GotoFormCheckOut")
        If Desensitizer.NoDesensitizer = False Then
            Sound(LangID, "052_removecard")
        End If


        ' The state is set to c07_Inactive before leaving, so tmrMain, tmrVideoRepeat and
        ' tmrInactivity stop acting on this hidden screen.
        MyState = States.c07_Inactive 'doCardGotFormCheckout
        Player.Ctlcontrols.stop()
        Options.SaveForm(Me)
        FrmCheckOut.Start()
        FrmCheckOut.Show()
        Hide()
        FrmCheckOut.Show()

    End Sub

    Public Sub GotoFormHoldsReady()
        frmNet.BarcodeLaserLightOff()
        MyState = States.c07_Inactive 'doCardGotFormCheckout
        Player.Ctlcontrols.stop()
        Options.SaveForm(Me)
        frmHoldsReady.Start()
        frmHoldsReady.Show()
        Me.Hide()
        frmHoldsReady.Show()
    End Sub

    Public Sub GotoFormOverdue()
        frmNet.BarcodeLaserLightOff()
        MyState = States.c07_Inactive 'doCardGotFormCheckout
        Player.Ctlcontrols.stop()
        Options.SaveForm(Me)
        frmOverdue.Init(False)
        frmOverdue.Show()
        Me.Hide()
        frmOverdue.Show()
    End Sub
    Public Sub GotoFormFines()
        frmNet.BarcodeLaserLightOff()
        MyState = States.c07_Inactive 'doCardGotFormCheckout
        Player.Ctlcontrols.stop()
        Options.SaveForm(Me)
        frmFines.Start(False)
        frmFines.Show()
        Me.Hide()
        frmFines.Show()
    End Sub
    Public Sub GotoFrmDonation()
        frmNet.BarcodeLaserLightOff()
        MyState = States.c07_Inactive

        Player.Ctlcontrols.stop()
        ' Both payment methods lead to the method chooser. Card alone leads to the card amount
        ' form. Any other setup leads to frmDonationNew.
        If Payment.CreditCardEnabled And Payment.CoinEnabled Then
            ' two
            frmPayDonateMethod.Start()
            frmPayDonateMethod.Show()
            Hide()
            frmPayDonateMethod.Show()
        ElseIf Payment.CreditCardEnabled Then
            frmPayDonateCardAmount.Start()
            frmPayDonateCardAmount.Show()
            Hide()
            frmPayDonateCardAmount.Show()
        Else
            frmDonationNew.Init()
            frmDonationNew.Show()
            Hide()
            frmDonationNew.Show()
        End If
    End Sub

    ''' <summary>
    ''' Patron.ClearAll runs first, so a rejected entry never leaves the previous patron's data
    ''' behind. Entries shorter than 3 characters, or equal to the last item ID found, are dropped
    ''' without showing an error.
    ''' </summary>
    Public Sub GotCardID()

        ' Clear any bad data
        Patron.ClearAll()
        ' if there was an error _ end here!
        If Len(Entry) < 3 Or Entry = LastFoundItemID Then
            Entry = ""
            Activity_Reset()
            Exit Sub
        End If


        ' Patrons of this library system may only sign in with a card prefixed by 2114300
        If Master.Library = Master.Libraries.Dalnetra AndAlso Not Entry.StartsWith("2114300") Then
            DisplayError(Errors.Account)
            MyState = States.c01_ScanCard
            Sound(LangID, "008_error")
            Entry = ""
            Activity_Reset()
            Exit Sub
        End If

        LastFoundItemID = ""

        ' Turn away cards prefixed 1207
        If Mid(Entry, 1, 4) = "1207" Then
            DisplayError(Errors.Account)
            MyState = States.c01_ScanCard
            Sound(LangID, "ucc")
            Activity_Reset()
            Entry = ""
            Exit Sub
        End If

        ' IDs starting with "99" skip the prefix check. RequestPatronInfo treats them as demo
        ' patrons when no ILS is set or demo items are on.
        If Not Mid(Entry, 1, 2) = "99" Then
            ' filter out for ID
            If Barcode.PatronIDvalidationEnable Then
                If Not Entry.StartsWith(Barcode.PatronIDprefix) Then
                    ' With PatronIDshowerr off, a card with the wrong prefix is rejected without
                    ' any message or sound.
                    If Barcode.PatronIDshowerr Then
                        DisplayError(Errors.Account)
                        Sound(LangID, "008_error")
                    End If
                    MyState = States.c01_ScanCard
                    Activity_Reset()
                    Entry = ""
                    Exit Sub
                End If
            End If
        End If

        If Master.Library = Master.Libraries.SynevelUnivLanvozo Then
            If Entry.StartsWith("9") Then
                If Entry.Length > 9 Then
                    ' Keeps only the first 9 characters of a card starting with "9". Example:
                    ' "912345678901" becomes "912345678".
                    Entry = Mid(Entry, 1, 9)
                End If
            End If
        End If
        lblPrompt.Text = Mess(44) ' Thank you

        lblPrompt.ForeColor = Color.Cornsilk
        lblInfo.Text = ""
        Beep()
        ' check if we need to get password first:
        If GetPassword() = False Then
            Start()
            Exit Sub
        End If

        ' Entry must still hold the card number when RequestPatronInfo runs, because it copies
        ' Entry into AA. Only the non-"99" path clears Entry afterwards.
        If Mid(Entry, 1, 2) = "99" Then
            ' fake
            RequestPatronInfo()
        Else
            ' real thing
            RequestPatronInfo()
            Entry = ""

        End If

    End Sub
    Public Sub TestPatron(ByVal a As String)
        Entry = a
        GotCardID()
    End Sub

    ''' <summary>
    ''' Start the PATRON entry screen. This is called by the form load event and by any screen ending which needs to return to this screen.
    ''' </summary>
    Public Sub Start()
        Evt("start", "frmCard", "start")
        ' this macro sets the volume back to normal after a volume change for Voicemail
        Call LoadLanguage("English")
        ' tmrLangVolumeReset fires once, after 2000 ms, and calls NewSession again. Its Tick
        ' handler turns the timer off.
        tmrLangVolumeReset.Enabled = True

        CaseSecurity.Enabled = True ' Start case monitoring
        CurrentScreen = Screens.frmCard
        ' Form_Load also clears NeverShown. Once the form has loaded, every Start restores the
        ' saved position and size instead of saving it.
        If NeverShown = True Then
            NeverShown = False
            Evt("start", "frmCard", "show")

            Show()
            Evt("start", "frmCard", "refreshing")
            Refresh()
            Evt("start", "frmCard", "refreshed")
            Options.SaveForm(Me)
        Else
            ' restore the last place we were on this screen (Position and size)
            Options.GetForm(Me)
        End If

        ' hide mouse if not needed
        If Options.DisplayMouse = False Then
            If FlagFullScreen Then
                Cursor.Hide()
            End If
        Else
            Cursor.Show()
        End If

        ' turn DONATION button on instead of other languages
        If (Payment.CoinEnabled Or Payment.CreditCardEnabled) AndAlso Payment.DonateButtonEnabled Then
            btnOtherLang.Visible = False
            btnDonate.Visible = True
            ' The Donate button takes the horizontal position of the Other Languages button.
            btnDonate.Left = btnOtherLang.Left
        End If

        ' turn CHECK IN button on instead of other other langs
        If Opt.Patron.Options.CheckInButtonMain Then
            btnDonate.Visible = False
            BtnCheckin1.Visible = True
            BtnCheckin1.Top = btnOtherLang.Top
            btnOtherLang.Visible = False
        End If

        frmNet.LaserClear()

        Dim IsOn As Boolean = Not Options.TouchDisabled
        btnSound.Visible = IsOn
        btnEnglish.Visible = IsOn
        btnSpanish.Visible = IsOn
        ' The Donate or Check In button set above keeps the Other Languages spot.
        If Not (Opt.Patron.Options.CheckInButtonMain Or ((Payment.CoinEnabled Or Payment.CreditCardEnabled) AndAlso Payment.DonateButtonEnabled)) Then
            btnOtherLang.Visible = IsOn
        End If
        btnSound.Visible = IsOn
        If Master.Library = Master.Libraries.SynevelUnivBraridex Or Master.Library = Master.Libraries.PeldaRa Then
            btnOtherLang.Visible = False
            btnSpanish.Visible = False
            btnEnglish.Visible = False
        End If

        ' btnSound visibility ends up depending only on this option, because it replaces the value
        ' set from TouchDisabled above.
        If Options.HideVolumeControlMain Then
            btnSound.Visible = False
        Else
            btnSound.Visible = True
        End If
        NewSession()

        If Master.Library = Master.Libraries.PeldaRa Then
            BackColor = ConvertToRbg("#A80000")
        End If
        If Master.Library = Master.Libraries.Ixrarex Then
            BackColor = ConvertToRbg("#22582e")
        End If
        btnSound.BackgroundImage = My.Resources.SoundOn

        cmdCardEntry.Visible = Opt.Patron.Options.CanEnterID

        frmOffline.OfflineInProgress = False

        PatronName = ""

        Activity_Reset()

        Entry = ""
        MyState = States.c01_ScanCard

        'play(current state video)

        Player.Ctlcontrols.play()
        DisplayPrompts()
        frmNet.BarcodeReset()
        frmRFIDpoll.SetMode(FrmRFIDpoll.Modes.PatronCard)

        Evt("start", "frmCard", "start-show")
        Show()
        Evt("start", "frmCard", "start-bringtofront")
        Me.BringToFront()

    End Sub

    ''' <summary>
    ''' Reads "#RRGGBB" as hex pairs. Example: "#22582e" gives R=34, G=88, B=46. A missing pair
    ''' reads as "&amp;H", which Val turns into 0.
    ''' </summary>
    Function ConvertToRbg(ByVal HexColor As String) As Color
        HexColor = Replace(HexColor, "#", "")
        Dim Red As String = Val("&H" & Mid$(HexColor, 1, 2))
        Dim Green As String = Val("&H" & Mid$(HexColor, 3, 2))
        Dim Blue As String = Val("&H" & Mid$(HexColor, 5, 2))
        Return Color.FromArgb(Red, Green, Blue)
    End Function


    Public Sub NewSession()
        SetVolume(Options.VideoVolume) ' Reset Volume for video
        LoadLanguage("English")
    End Sub

    Public Sub ShowVersion()
        Dim VersionParts As String() = Windows.Forms.Application.ProductVersion.Split(New Char() {"."c})
        ver = VersionParts(0) & "." & VersionParts(1)
        If Val(VersionParts(2)) <> 0 Then ver &= "." & VersionParts(2)
        If frmOffline.Offline Then ver &= " *ol"
        lblVersion.Text = "GalviRio " + ver
    End Sub

    ''' <summary>
    ''' When form is loaded. Show the form at the last known location (Or default to the top, left of the screen)
    ''' Load all the text for the screens. Spoken language and Text, and max font. Get the current logo, if any, and 
    ''' show it on the logo on the top left of the form
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Show()
        NeverShown = False

        Dim File As String = ""
        File = MediaFolder & "ScanCard.wmv"
        Player.URL = File
        ' The looping video is always muted. Sound comes only from the spoken prompts.
        Player.settings.mute = True


        ShowVersion()
        ' The Send button is moved just past the right edge of the form, so it cannot be seen but
        ' remains the AcceptButton. FullScreen moves it again after the width changes.
        btnSend.Left = Me.Width + 5
        If FlagDebugMode Then
            frmNet.Left = Me.Width - frmNet.Width
            frmNet.Top = 0
            FrmTestCard.Show()
        End If
        ' hide mouse if not needed
        If FlagFullScreen Then
            If Not Options.DisplayMouse Then
                Cursor.Hide()
            End If
            FullScreen()
        Else
            Me.ControlBox = True
            Me.MinimizeBox = True
            Me.MaximizeBox = True
            Me.WindowState = FormWindowState.Normal
        End If
        ' mydigation - supports the case locks, turns midflap ON
        OutputPin(IOpin.E0_motor_scanner_swing, True)

        ' bring light/laser on when screen is loaded, turn off when exiting
        frmNet.BarcodeLaserLightOn()
        frmNet.LaserMotorOn()

        ' The designer colour is captured before anything recolours the prompt. DisplayPrompts, on
        ' the next line, restores this colour, so the two lines must stay in this order.
        NormalTextColor = lblPrompt.ForeColor

        DisplayPrompts()
        If Master.Library = Master.Libraries.SynevelUnivBraridex Then
            btnEnglish.Visible = False
        End If
    End Sub

    Private Sub Player_DoubleClickEvent(sender As Object, e As AxWMPLib._WMPOCXEvents_DoubleClickEvent) Handles Player.DoubleClickEvent

    End Sub

    ''' <summary>
    ''' When video is complete set the replay state back to yes
    ''' </summary>
    Public Sub PlayerStateCheck()
        ' Only a stopped or ended video is queued to replay. A paused video stays paused.
        Select Case Player.playState
            Case WMPLib.WMPPlayState.wmppsStopped
                VideoPlayAgain = True
            Case WMPLib.WMPPlayState.wmppsPaused
            Case WMPLib.WMPPlayState.wmppsPlaying
            Case WMPLib.WMPPlayState.wmppsMediaEnded
                VideoPlayAgain = True
        End Select
    End Sub
    Private Sub BtnPlayPause_Click(sender As Object, e As EventArgs)
        Select Case Player.playState
            Case WMPLib.WMPPlayState.wmppsPlaying
                Player.Ctlcontrols.pause()
            Case WMPLib.WMPPlayState.wmppsPaused
                Player.Ctlcontrols.play()
            Case WMPLib.WMPPlayState.wmppsStopped
                Player.Ctlcontrols.play()
            Case Else
        End Select
    End Sub
    Private Sub TmrVideoRepeat_Tick(sender As Object, e As EventArgs) Handles tmrVideoRepeat.Tick
        ' Only the scanning screen replays the video. This keeps a hidden form from restarting it.
        If MyState = States.c07_Inactive Then Exit Sub ' Must be on the Choice screen
        PlayerStateCheck()
        If VideoPlayContinuous = True Then
            If VideoPlayAgain Then
                VideoPlayAgain = False
                Player.settings.mute = True
                Player.Ctlcontrols.play()
            End If
        End If
    End Sub


    Private Sub TxtEntry_LostFocus(sender As Object, e As EventArgs)

    End Sub

    Private Sub FullScreen()
        If FlagFullScreen Then
            modGlobals.FullScreen(Me)
            btnSend.Left = Me.Width + 5
        End If
    End Sub

    Public Sub RequestLogin()

        ' SIP2 Login (93): both algorithm codes are 0, then CN and CO, then CP for Voyager or
        ' AGentVERSO only. Each field ends with the delimiter.
        Dim a As String = "93"  ' Login Request
        a &= "0"                ' 01 UID algorithm 0=Un-encoded ID.  (Using code 1 is not supported.) 
        a = a & "0"               ' 02 PWD algorithm 0=Un-encoded password.  (Using code 1 is not supported.)
        a = a & "CN" & CN & delimiter ' CN SIP Login User ID 
        a = a & "CO" & CO & delimiter ' CO SIP Login Password 
        If Options.ILS = Options.ILStypes.Voyager Then
            a = a & "CP" & Options.Institution & delimiter ' Location Code 
        ElseIf Options.ILS = Options.ILStypes.AGentVERSO Then
            a = a & "CP" & Options.Institution & ":" & Options.Institution & delimiter ' Location Code 
        End If
        ' NetElapsed is reset before sending, so the timeout counts from this request.
        NetElapsed = 0
        frmNet.SIPsend(a, False)
        MyState = States.c02_WaitingLogin
    End Sub

    ''' <summary>
    ''' Request for system status
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RequestStatus()

        ' SIP2 SC Status (99): status code "0", print width "120", protocol "2.00". Together they
        ' form "9901202.00".
        Dim a As String = "99"  ' System Status Request
        a = a & "0"             ' Service avaialble for all transaction (default)
        a = a & "120"           ' print width
        a = a & "2.00"          ' SIP protocol level
        NetElapsed = 0
        frmNet.SIPsend(a, False)
        MyState = States.c03_WaitingStatus
    End Sub

    ''' <summary>
    ''' Request patron information from this swipe. meanq new SIP, 63, PATRON INFO REQUEST (63)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RequestPatronInfo()
        Fake = ""
        sip.item.item.currentitemlist.Clear()
        AA = Entry
        If AA.StartsWith("99") And (Options.ILS = Options.ILStypes.None Or Barcode.DemoItems = True) Then
            Fake = Entry
        End If

        Dim a As String = "63" ' Patron Information Request
        a = a & "001" ' language 3 char ISO English (ISO 639-2 "eng")
        a = a & frmNet.SipFixDate(Now) ' Date 18 char SIP formatted date
        Dim summary As String = Space(10) ' Summary 10 char fixed field of blanks or X chars, 
        ' A "Y" in the third position of the SIP2 summary asks for charged items. Example field: "
        ' Y       ".
        Mid(summary, 3, 1) = "Y"
        a = a & summary
        a = a & "AO" & AO & delimiter ' AO Institution ID 
        a = a & "AA" & AA & delimiter ' AA Patron identifier Card id
        ' The PIN is sent in AD only when the site requires a password.
        If Opt.Patron.Options.PasswordRequired Then
            a = a & "AD" & Patron.PIN & delimiter ' AD Patron password 
        End If

        NetElapsed = 0
        frmNet.SIPsend(a, False)
        Evt("Request Patron Info", "frmCard", "Entry")
        If Master.Library = Master.Libraries.Pelvetra Then
            frmInnovative.LookupPatronType(Entry)
        End If


        ' The state changes after the send. This is safe because tmrMain runs on this same UI
        ' thread and cannot check for the reply until this sub returns.
        MyState = States.c04_WaitingPATRONinfo

    End Sub
    ''' <summary>
    ''' Returns True to go on with the patron lookup, or False when the PIN dialog is cancelled. AD
    ''' is preset to "1111" and Patron.PIN is cleared. They keep those values when no password is
    ''' required. The state becomes c05_Password so tmrMain does nothing while the modal keypad or
    ''' keyboard is open. Timer ticks still arrive during ShowDialog, and without this a barcode
    ''' scan could start a second login.
    ''' </summary>
    Public Function GetPassword() As Boolean
        ' return true to go ahead to ID, false to go back to ID enter
        GetPassword = True

        AD = "1111"
        Patron.PIN = ""
        MyState = States.c05_Password
        If Opt.Patron.Options.PasswordRequired Then
            ' Load standard screen (I may not exit password keyed ID
            KeyPadHead = "Please Enter Your PIN"
            lblPrompt.Text = Mess(72) ' Password prompt
            Sound(LangID, "072_pin")
            If Opt.Patron.Options.PasswordType = Opt.Patron.Options.PasswordTypes.Numeric Then
                frmKeyPad.ShowDialog()
                If frmKeyPad.DialogResult = DialogResult.OK Then
                    Patron.PIN = KeyPadEntry
                    AD = KeyPadEntry
                Else
                    GetPassword = False
                End If

            Else
                KeyPadEntry = ""
                frmKeyboard.isPassword = True
                frmKeyboard.ShowDialog()
                If frmKeyboard.DialogResult = DialogResult.OK Then
                    Patron.PIN = KeyPadEntry
                    AD = KeyPadEntry
                Else
                    GetPassword = False
                End If
            End If
        End If
    End Function

    Private Sub MachineStateLogic()

    End Sub

    ''' <summary>
    ''' Basic state macine logic, about 10/second. Also checked for any notice msgs and checked for any errors
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks>TmrMain - ?The Main Ticker used to check errors,  detect barcode machines.</remarks>
    Private Sub TmrMain_Tick(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles tmrMain.Tick

        If MyState = States.c07_Inactive Then Exit Sub ' Must be on the Choice screen

        If frmNet.FirstLoginSent = False Then Exit Sub

        ' Check to see if there is some text to send
        TimeSinceStartup += 1 ' can increment since a year

        ' Start the offline import one time - 10 seconds after startup
        If TimeSinceStartup = 100 AndAlso Options.OfflineUseDelinq Then
            frmImport.start()
        End If
        ' update update update
        If Options.OfflineUseDelinq Then
            If frmImport.ImportTime = 0 Then
                lblImporting.Text = "Import " & Format(frmImport.percent, "0") & "%"
                lblImporting.Visible = True
            Else
                lblImporting.Visible = False
            End If
        End If


        Select Case MyState

            Case States.c01_ScanCard
                ' check for donation cash available
                If Payment.CoinEnabled Then
                    ' Coins inserted while the card screen is up start a donation right away,
                    ' before any barcode is read on this tick.
                    If frmCoin("card") > 0 Then
                        ' start donation
                        MyState = States.c07_Inactive 'doCardGotFormCheckout
                        GotoFrmDonation()
                        Exit Select
                    End If
                End If
                Dim Barc As String = frmNet.BarCodeRead
                If Barc <> "" Then
                    Evt("Patron Barcode Scanned", "frmCard", Barc)
                    ' version 193 support for laser scanners
                    If InStr(Barc, ",F", CompareMethod.Binary) Then
                        ' cut off right portion ,R417,\13
                        Barc = Mid(Barc, 1, InStr(Barc, ",F") - 1)
                    ElseIf InStr(Barc, ",R", CompareMethod.Binary) Then
                        ' cut off right portion ,R417,\13
                        Barc = Mid(Barc, 1, InStr(Barc, ",R") - 1)
                    End If
                    ' Reads shorter than 4 characters are ignored. The laser stays on and the
                    ' state stays at scanning.
                    If Len(Barc) >= 4 Then
                        frmNet.BarcodeLaserLightOff()
                        Entry = Barc
                        GotCardID()

                    End If
                Else
                    ' nothing read
                End If
                Exit Select

            Case States.c02_WaitingLogin
                ' With the default 100 ms interval, NetTimeLimit of 6000 means about 60 ticks with
                ' no reply. When that happens, the state goes back to scanning without showing an
                ' error.
                NetElapsed += tmrMain.Interval
                If NetElapsed > NetTimeLimit Then
                    NetElapsed = 0
                    If MyState = States.c02_WaitingLogin Then

                        MyState = States.c01_ScanCard 'doCardSIPisSupposedToStartOver
                    End If

                End If
                If frmNet.SIPreplyReady = True Then
                    frmNet.SIPreplyReady = False
                    'SIP Response
                    If RspLoginOK = "1" Then
                        RequestStatus()
                    Else
                        MyState = States.c01_ScanCard
                        DisplayError(Errors.Login)
                    End If
                End If
            Case States.c03_WaitingStatus
                NetElapsed += tmrMain.Interval
                If NetElapsed > NetTimeLimit Then
                    NetElapsed = 0
                    MyState = States.c01_ScanCard 'doCardSIPisSupposedToStartOver
                    DisplayError(Errors.Network)
                End If
                If frmNet.SIPreplyReady = True Then
                    frmNet.SIPreplyReady = False
                    'SIP Response
                    If RspStatOnline = "Y" Then
                        RequestPatronInfo()
                    Else
                        MyState = States.c01_ScanCard 'doCardSIPIsSupposedToStartOver
                        DisplayError(Errors.Status)
                    End If
                End If
            Case States.c04_WaitingPATRONinfo
                If frmNet.SIPreplyReady = True Then
                    frmNet.SIPreplyReady = False

                    Evt("Response back", "Logging to database", "")

                    ' Login enter database
                    frmDatabase.TransType = "PatronInfo"
                    frmDatabase.PatronID = Patron.ID
                    frmDatabase.ItemID = ""
                    frmDatabase.MediaType = ""
                    frmDatabase.Okay = True   ' "Y" is login okay, "" not yet resonded
                    ' login to database
                    frmDatabase.Logsip2(False)
                    Evt("Done logging to database", "frmcard.tmrMain", "")
                    ' reset idle counter
                    Activity_Reset()

                    ' SIP2 reply field BL must be "Y" (valid patron). Any other value, including a
                    ' missing field, goes to the Invalid error below.
                    If GetResponse("BL") = "Y" Then
                        Dim ChargeDenied As Boolean = False
                        ' In the SIP2 patron status field, a "Y" in the first position means
                        ' charge privileges are denied.
                        If Mid(RspPatronStatus, 1, 1) = "Y" Then
                            ChargeDenied = True
                        End If

                        ' A PCEX account is always rejected, even if charging is allowed. It gets
                        ' the Account message; the other denied patrons get NoChargePrivilege.
                        If ChargeDenied = True Or Patron.PCEX Then
                            If Patron.PCEX Then
                                DisplayError(Errors.Account)
                            Else
                                ' patron does not have the same privelege level as the site
                                DisplayError(Errors.NoChargePrivilege)
                            End If
                            ' bad login
                            Sound(LangID, "008_error")
                            MyState = States.c01_ScanCard
                        Else
                            PatronName = GetResponse("AE")
                            ' is one of:
                            '            Firstname M Lastname
                            '            Lastname, Firstname Middlename

                            If Opt.Patron.Options.HoldsNotify = False Then
                                ' let here to avoid log noise
                                HoldsReady = 0
                            End If
                            If Options.ILS = Options.ILStypes.Innovative Then
                                ' do not allow more books to be checked out to innovative ac
                                HoldsReady = 0
                            End If
                            ' For Pelvetra, overdue items come first. After that the order is
                            ' holds, then fines, then checkout, the same as for the other
                            ' libraries.
                            If Master.Library = Master.Libraries.Pelvetra Then
                                If Patron.HasOverdue Then
                                    GotoFormOverdue()
                                ElseIf HoldsReady > 0 Then
                                    GotoFormHoldsReady()
                                ElseIf Patron.Hasfees And Opt.Patron.Options.FineEnabled Then
                                    GotoFormFines()
                                Else
                                    GotoFormCheckOut()
                                End If
                            Else
                                If HoldsReady > 0 Then
                                    GotoFormHoldsReady()
                                ElseIf Patron.Hasfees And Opt.Patron.Options.FineEnabled Then
                                    GotoFormFines()
                                Else
                                    GotoFormCheckOut()
                                End If
                            End If

                        End If

                    Else
                        DisplayError(Errors.Invalid)
                        Sound(LangID, "008_error")
                        MyState = States.c01_ScanCard
                        Activity_Reset()
                    End If

                Else
                    ' is it ready yet?

                    NetElapsed += tmrMain.Interval
                    ' This also fires as soon as the kiosk is already offline, without waiting for
                    ' the 6000 ms limit.
                    If NetElapsed > NetTimeLimit Or frmOffline.Offline Then
                        ' for some reason
                        ' look for offline patrons ?
                        ' no record of patron, or going way too long
                        If Options.Offline = Options.OfflineTypes.InformUser Then
                            ' nothing to do--drop out????
                            NetElapsed = 0
                            MyState = States.c01_ScanCard 'doCardSIPIsSupposedToStartOver
                            Activity_Reset()
                            frmNet.BarcodeLaserLightOn()
                            DisplayError(Errors.Network)
                            Sound(LangID, "008_error")
                        Else
                            ' Offline mode
                            frmOffline.Offline = True

                            ' AA still holds the scanned card number here, because Entry was
                            ' cleared after the request was sent.
                            If frmOffline.AllowOffline(AA) Then
                                frmOffline.OfflineInProgress = True
                                GotoFormCheckOut()
                            Else
                                NetElapsed = 0
                                MyState = States.c01_ScanCard 'doCardSIPIsSupposedToStartOver
                                Activity_Reset()
                                frmNet.BarcodeLaserLightOn()
                                DisplayError(Errors.Network)
                                Sound(LangID, "008_error")
                            End If

                        End If
                    End If
                End If
            Case States.c05_Password
            Case States.c06_DisplayError

            Case States.c07_Inactive


        End Select

        ' Also display timeout (logic below)
        If ErrorFlag Then
            ErrMsgTime += tmrMain.Interval
            ' An error stays on screen for just over 7 s of ticks, then the normal prompts come
            ' back. DisplayError resets ErrMsgTime every time a new error is shown.
            If ErrMsgTime > 7000 Then
                DisplayError(Errors.None)
            End If
        End If

    End Sub
    Public Sub DisplayPrompts()
        lblPrompt.Text = Mess(2) ' Scan Patron
        lblPrompt.ForeColor = NormalTextColor
        lblPrompt.Refresh()
        lblInfo.Text = Mess(3)
        lblInfo.Refresh()

    End Sub
    ''' <summary>
    ''' Every value except None sets ErrorFlag, restarts the display timer and clears Entry.
    ''' Errors.None is the only way to restore the normal prompt colour and text.
    ''' </summary>
    Private Sub DisplayError(ByVal et As Errors)
        Select Case et
            Case Errors.None
                ErrorFlag = False
                DisplayPrompts()
                Exit Sub

            Case Errors.Login
                lblPrompt.Text = "* " + Mess(4) + ": " + Mess(9)  'mesLogin', this is a system error
                lblPrompt.ForeColor = Color.Magenta
                lblInfo.Text = Mess(5) '7 Check cable connection
            Case Errors.Network

                lblPrompt.Text = "* " + Mess(4) + ": " + Mess(10) 'mesLogin', this is a system error
                lblPrompt.ForeColor = Color.Magenta
                lblInfo.Text = Mess(6)

            Case Errors.Status

                lblPrompt.Text = "* " + Mess(4) + ": " + Mess(11) 'mesLogin', this is a system error
                lblPrompt.ForeColor = Color.Magenta
                lblInfo.Text = Mess(5) '7 Check cable connection

            Case Errors.Invalid

                lblPrompt.Text = "* " + Mess(4) + ": " + Mess(12) 'MesInvalidID', this is a system error
                lblPrompt.ForeColor = Color.Magenta
                lblInfo.Text = Mess(7)

            Case Errors.Account
                If Patron.PCEX Then
                    ' Cross Library Express - patron not allowed to borrow message...
                    lblPrompt.Text = "* " + Mess(4) + ": " + "Express account may not borrow items *" 'MesInvalidID', this is a system error
                Else
                    ' AF is the screen message from the most recent SIP reply. It can be empty,
                    ' for example when a card is rejected locally before any reply comes back.
                    lblPrompt.Text = "* " + Mess(4) + ": " + GetResponse("AF") + " *"
                End If
                lblPrompt.ForeColor = Color.Magenta
                lblInfo.Text = Mess(8)

            Case Errors.NoChargePrivilege
                lblPrompt.Text = "* " + Mess(4) + ": " + "Patron may not borrow items" + " *"
                lblPrompt.ForeColor = Color.Magenta
                lblInfo.Text = Mess(8)
            Case Errors.AccountGeneric
                'Invalid Customer Account, please use valid Library card.
                lblPrompt.Text = "* " + Mess(4) + " *"
                lblPrompt.ForeColor = Color.Magenta
                lblInfo.Text = Mess(8)
        End Select
        ErrMsgTime = 0
        ErrorFlag = True

        Entry = "" ' remove any possibly bad input

    End Sub


    Private Sub Panel5_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs)
        frmOptions.Show()
    End Sub
    ''' <summary>
    ''' This restarts the energy saving countdown and wakes the scanner motor and laser. It is
    ''' called after every rejected or handled card.
    ''' </summary>
    Public Sub Activity_Reset()
        Inactivity_Elapsed = 0
        EnergySaving = False
        OutputPin(IOpin.E0_motor_scanner_swing, True)
        ' turn on laser
        frmNet.BarcodeLaserLightOn()

    End Sub
    ''' <summary>
    ''' CaseSecurity.Check runs even while the screen is inactive, because the early exit comes
    ''' after it.
    ''' </summary>
    Private Sub TmrInactivity_Tick(sender As Object, e As EventArgs) Handles tmrInactivity.Tick
        CaseSecurity.Check()
        If MyState = States.c07_Inactive Then Exit Sub


        Dim PersonPresent As Boolean = InputPin(IOpin.C2_person_detector)
        If Master.Library = Master.Libraries.SynevelUnivBraridex Then
            ' check inputs
            Static PersonGoneTicks As Integer

            ' person gone for long time turn off
            PersonGoneTicks += 1
            If PersonPresent Then PersonGoneTicks = 0
            If PersonGoneTicks > 30 Then
                PersonGoneTicks = 0
                OutputPin(IOpin.E0_motor_scanner_swing, False)
                frmNet.BarcodeLaserLightOff()
            End If

            Exit Sub
        End If

        lblTime.Text = Format(Now, "dddd MM/dd/yy hh:mm tt")
        If MyState = States.c01_ScanCard Then ' Must be on the Choice screen

            '# we are on the keyboard entry screen (the only active ideal screen)

            Static DectCounter As Double
            ' DectCounter is only reset when it reaches 5, so the detections do not have to be in
            ' a row. Each time it reaches 5, LaserRepeat grows by 0.2 s. Once LaserRepeat passes
            ' 1, the laser and motor wake up.
            If InputPin(IOpin.C2_person_detector) Then
                DectCounter += 1
            End If
            If DectCounter >= 5 Then
                DectCounter = 0
                LaserRepeat += (tmrInactivity.Interval / 1000)
                If LaserRepeat > 1 Then
                    LaserRepeat = 0
                    EnergySaving = False
                    Inactivity_Elapsed = 0
                    OutputPin(IOpin.E0_motor_scanner_swing, True)
                    frmNet.BarcodeLaserLightOn()
                End If
            End If
            If EnergySaving Then
                ' Energy saving ends when the person detector sees someone, or when the option has
                ' been turned off in the meantime.
                If InputPin(IOpin.C2_person_detector) Or Options.EnergySaverEnabled = False Then
                    EnergySaving = False
                    Inactivity_Elapsed = 0
                    OutputPin(IOpin.E0_motor_scanner_swing, True)
                    frmNet.BarcodeLaserLightOn()
                End If
            Else
                If Options.EnergySaverEnabled = False Then
                    Inactivity_Elapsed = 0
                    Exit Sub
                End If
                Inactivity_Elapsed += (tmrInactivity.Interval / 1000)
                ' After more than 30 s, about 150 ticks of 200 ms, with no reset, the kiosk goes
                ' into energy saving. The swing output and laser are turned off.
                If Inactivity_Elapsed > 30 Then
                    Inactivity_Elapsed = 0
                    EnergySaving = True
                    OutputPin(IOpin.E0_motor_scanner_swing, False)
                    frmNet.BarcodeLaserLightOff()
                End If
            End If
        Else
            ' timer on form:
            Activity_Elapsed += (tmrInactivity.Interval / 1000)
            If Activity_Elapsed > 10 Then
                Activity_Elapsed = 0
            End If
        End If


    End Sub

    Private Sub PnlMenuTools_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles PnlMenuTools.Click
        ' With security disabled, the Utilities screen opens without asking for a password.
        ' Otherwise the keypad entry must match one of the listed passwords.
        If Options.SecurityDisabled = False Then
            ' Ask password for opening Utilities

            KeyPadHead = "Utility Screen  - Password Required"
            KeyPadEntry = ""
            If (frmKeyPadBig.ShowDialog() = DialogResult.OK) Then
                Select Case KeyPadEntry
                    Case "<UTILITY_MASTER_PASSWORD>", Options.SecurityPassUtil, Options.SecurityPassAdmin
                        ' password ok
                        GoTo PasswordOK
                    Case Else
                        Exit Sub
                End Select
            Else
                Exit Sub
            End If
        End If

PasswordOK:
        GotoFormUtilities()
    End Sub

    Private Sub GotoFormUtilities()
        frmNet.BarcodeLaserLightOff()
        MyState = States.c07_Inactive 'doCardGotFormCheckout
        Player.Ctlcontrols.stop()
        Options.SaveForm(Me)
        FrmUtilities.Start()
        FrmUtilities.Show()
        Hide()
        FrmUtilities.Show()
    End Sub

    Private Sub BtnSound_Click(sender As Object, e As EventArgs) Handles btnSound.Click

        btnSend.Focus()

        ' The screen position of the button's top-left corner is used to place the volume popup.
        Dim t As Point = btnSound.PointToScreen(Point.Empty)
        frmVolume.start(t.X, t.Y)
    End Sub

    Private Sub LcEnglish_Click(sender As LangCard, e As EventArgs) Handles btnEnglish.Click
        Evt("click", "frmCard", "English button pressed")
        LoadLanguage("English")
        DisplayPrompts()
        SpeakIntro()
    End Sub

    Private Sub LcSpanish_Click(sender As LangCard, e As EventArgs) Handles btnSpanish.Click
        LoadLanguage("Spanish")
        Evt("Spanish Button", "frmCard", "Spanish button pressed")
        Evt("Spanish Button", "frmCard", LangID)
        DisplayPrompts()
        SpeakIntro()
    End Sub

    Public Sub SpeakIntro()
        Player.Ctlcontrols.stop()
        Evt("SpeakIntro", "frmCard", LangID)
        Sound(LangID, "123_intro")
        Player.Ctlcontrols.play()

    End Sub
    Private Sub BtnOtherLang_Click1(sender As LangOther, e As EventArgs) Handles btnOtherLang.Click
        MyState = States.c07_Inactive 'doCardGotFormCheckout
        Player.Ctlcontrols.stop()
        Options.SaveForm(Me)
        frmLanguage.Start()
        frmLanguage.Show()
        Hide()
        frmLanguage.Show()
    End Sub

    Private Sub LangSel21_Click(sender As LangSel2, e As EventArgs)
        MyState = States.c07_Inactive 'doCardGotFormCheckout
        Player.Ctlcontrols.stop()
        frmLanguage.Show()
        Hide()
        frmLanguage.Show()
    End Sub

    ''' <summary>
    ''' A card number typed on the keypad goes through the same checks as a scanned card.
    ''' </summary>
    Private Sub CmdCardEntry_Click(sender As LangSel2, e As EventArgs) Handles cmdCardEntry.Click
        KeyPadHead = "Card Number"
        KeyPadEntry = ""
        If (frmKeyPadBig.ShowDialog() = DialogResult.OK) Then
            Entry = KeyPadEntry
            GotCardID()
        End If

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles lblImporting.Click

    End Sub

    Private Sub LcSpanish_Load(sender As Object, e As EventArgs) Handles btnSpanish.Load

    End Sub

    Private Sub Player_Enter(sender As Object, e As EventArgs) Handles Player.Enter

    End Sub

    Private Sub LcEnglish_Load(sender As Object, e As EventArgs) Handles btnEnglish.Load

    End Sub

    Private Sub BtnDonate_Click(sender As Object, e As EventArgs) Handles btnDonate.Click
        GotoFrmDonation()
    End Sub
    Private Sub BtnCheckin1_Click(sender As btnCheckin, e As EventArgs) Handles BtnCheckin1.Click
        GotoFormCheckin()
    End Sub
    Public Sub GotoFormCheckin()
        frmNet.BarcodeLaserLightOff()
        MyState = States.c07_Inactive
        Player.Ctlcontrols.stop()
        Options.SaveForm(Me)
        FrmCheckIn.Start()
        FrmCheckIn.Show()
        Hide()
        FrmCheckIn.Show()
    End Sub

    Private Sub TmrLangVolumeReset_Tick(sender As Object, e As EventArgs) Handles tmrLangVolumeReset.Tick
        ' The timer turns itself off first, so NewSession runs once per Start.
        tmrLangVolumeReset.Enabled = False
        NewSession()
    End Sub

    Private Sub GrpVideo_Enter(sender As Object, e As EventArgs) Handles GrpVideo.Enter

    End Sub

    Private Sub FrmCard_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim Source As String = MediaFolder & "logo_display.jpg"
        ' The logo file is read again on every paint. If the file is missing or unreadable, the
        ' exception is swallowed and no logo is drawn.
        Try
            Dim sourceImage As Bitmap = New Bitmap(Source)
            Try
                Dim myImage As Image = New Bitmap(Source)
                Dim sourceRectangle As New Rectangle(0, 0, myImage.Width, myImage.Height)
                'if pic has banner advertising then we can use a different resolution, but same H to width ratio
                Dim DestH As Integer = 84
                ' The logo is scaled to 84 px high and keeps its aspect ratio. Example: 300x100
                ' becomes 252x84. It is drawn at the left edge of HorSep1.
                Dim DestW As Integer = DestH / myImage.Height * myImage.Width

                Dim destinationRectangle As New Rectangle(HorSep1.Left, 0, DestW, DestH)
                e.Graphics.DrawImage(myImage, destinationRectangle, sourceRectangle, GraphicsUnit.Pixel)
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Form_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        ' End stops the whole process right after frmNet shuts down.
        frmNet.EndProgram()
        End
    End Sub


    Private Sub PnlMenuTools_Paint(sender As Object, e As PaintEventArgs) Handles PnlMenuTools.Paint

    End Sub

    Private Sub BtnOtherLang_Load(sender As Object, e As EventArgs) Handles btnOtherLang.Load

    End Sub

    Private Sub TmrBlink_Tick(sender As Object, e As EventArgs) Handles TmrBlink.Tick
        Static Blink As Boolean
        Static Counter As Integer
        Counter += 1
        ' With the default 100 ms interval, the underscore cursor toggles about every 300 ms.
        If Counter = 3 Then
            Blink = Not Blink
            Counter = 0
        End If
        If Blink Then
            lblKeyEcho.Text = Entry + "_"
        Else
            lblKeyEcho.Text = Entry
        End If
        ' display the ID being entered; while offline with nothing typed yet, say so
        If frmOffline.Offline AndAlso Entry = "" Then
            lblKeyEcho.Text = "Connecting please wait..."
        End If
    End Sub

End Class
