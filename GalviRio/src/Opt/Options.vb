' Holds the application's settings as module-level fields with built-in defaults and moves them to
' and from the INI file named by IniFilename. Load reads each section into these fields and into
' option fields owned by other modules (Patron.Options, Barcode, Payment, CreditCard, MediaFees,
' CaseOpener, Desensitizer, Statistics). Save writes the same keys back, so any key added to one
' must be added to the other with the same section and spelling. Both run under On Error Resume
' Next, so a failing read or write is skipped and the field keeps its earlier value. Both end by
' calling TrayCD, which derives the ultrasonic CD range from the calibration fields. SaveForm and
' GetForm copy window geometry between a form and the Form fields without touching the file.
Namespace Opt

''' <summary>
''' Being a Module, every field and method here is shared program-wide and reached without an
''' instance; fields hold their declared initializers until Load replaces them.
''' </summary>
Module Options

    ''' <summary>
    ''' Stored in the INI file as its integer value under the LogoPos key of both receipt sections,
    ''' so these explicit numbers must stay fixed for existing files to keep their meaning.
    ''' </summary>
    Public Enum LogoPosition
        Top = 0
        Bottom = 1

    End Enum

    ''' <summary>
    ''' The Form fields below are filled by SaveForm and applied by GetForm; Load and Save in this
    ''' module neither read nor write them.
    ''' </summary>
    Public FormKioskMode As Boolean = False
    Public FormLeft As Integer = 0
    Public FormTop As Integer = 0
    Public FormWidth As Integer = 1024
    Public FormHeight As Integer = 768
    Public FormControlBox As Boolean = True
    Public FormMinimizebox As Boolean = True
    Public FormMaximizebox As Boolean = True
    ''' <summary>
    ''' The field has the same name as the WinForms enum, so inside this module the bare name
    ''' FormWindowState means this field; code that needs the enum itself spells out
    ''' System.Windows.Forms.FormWindowState.
    ''' </summary>
    Public FormWindowState As FormWindowState = FormWindowState.Normal

    Public TouchDisabled As Boolean = False
    Public VideoPrompt As Boolean = True
    Public VideoContinuous As Boolean = True
    Public DisplayScannerBeep As Boolean = False
    ''' <summary>
    ''' VideoVolume and VolumeMaximum both start at 100, the same default Load passes when the keys
    ''' are absent.
    ''' </summary>
    Public VideoVolume As Integer = 100
    Public VolumeMaximum As Integer = 100
    Public DisplayMouse As Boolean = True

    ''' <summary>
    ''' Decimal in memory but read with GetInteger and written with WriteInteger, so it passes
    ''' through the file as a whole number; 60 is both the initializer and Load's default.
    ''' </summary>
    Public CheckOutTimer As Decimal = 60
    Public HideVolumeControlMain As Boolean = False
    Public HideVolumeControlCheckout As Boolean = False

    Public StartupFullscreen As Boolean = True
    'Ultrasonic options
    Public UltraZero As Integer                     'makes this value the zero baseline
    Public UltraOneCD As Integer                    'adds/subtracts from UltraZero to create max/minimum value for 1 cd
    Public UltraTwoCD As Integer                    'adds/subtract from UltraZero to create max/minimum value for 2 cd's
    ''' <summary>
    ''' Not stored in the file: TrayCD sets UltraCDmin and UltraCDmax from UltraOneCD and
    ''' UltraTwoCD, so they are only current after Load, Save or SaveUltrasonic has called TrayCD.
    ''' </summary>
    Public UltraCDmin As Integer
    Public UltraCDmax As Integer

    'ILS options                                    
    Public IPaddress As String
    Public Port As Integer
    ''' <summary>
    ''' Decimal like CheckOutTimer, yet read with GetInteger (default 5) and written with
    ''' WriteInteger, so only whole numbers reach the file.
    ''' </summary>
    Public SIPTimeOut As Decimal
    ''' <summary>
    ''' Saved by number under [Offline] Offline with InformUser (0) as the default, so the values 0
    ''' to 2 must not be renumbered.
    ''' </summary>
    Public Enum OfflineTypes
        InformUser = 0
        AllowCheckout = 1
        Conditional = 2
    End Enum
    Public Offline As OfflineTypes
    Public OfflineCable As Boolean = False
    Public OfflineUseDelinq As Boolean = False
    Public OfflineBlocked As Boolean = True
    Public OfflineBarred As Boolean = True
    Public OfflineDelinquent As Boolean = False
    Public OfflineEmail As String = "reportlog@mail.example"

    ''' <summary>
    ''' Saved by number under [Database] ILS with SIP2 (0) as Load's default; a new system must take
    ''' a new number rather than reuse or shift an existing one.
    ''' </summary>
    Public Enum ILStypes
        SIP2 = 0
        SirsiUnicorn = 1
        Innovative = 2
        Polaris = 3
        SirsiHorizon = 4
        None = 5
        TLC = 6 'Auto checkout only
        Aleph500 = 7
        Voyager = 8
        AGentVERSO = 9
        Koha = 10
        Sierra = 11
        WorldShare = 12
        Atriuum = 13
        Apollo = 14
        Insignia = 15
        Inlex = 16
        CarlX = 17
        Workflows = 18
        ClarityERP = 19
    End Enum
    Public ILS As ILStypes
    Public SIPlogin As String
    Public SIPpassword As String
    Public Institution As String

    Public Const mediatypes As Integer = 20

    ''' <summary>
    ''' Upper bound 21 gives 22 slots (0 to 21); Load and Save touch only slots 0 to 10, under keys
    ''' Direction000 to Direction010.
    ''' </summary>
    Public BarcodeDirection(21) As BarcodeDirectionTypes
    ''' <summary>
    ''' No explicit values, so Forward is 0, Reverse 1 and Unknown 2; those are the numbers stored
    ''' in the [Barcode] Direction keys.
    ''' </summary>
    Public Enum BarcodeDirectionTypes
        Forward
        Reverse
        Unknown
    End Enum

    ''' <summary>
    ''' Load replaces this with the stored MinLength, which becomes 10 when the key is absent.
    ''' </summary>
    Public BarcodeMinLength As Integer = 0

    Public EnergySaverEnabled As Boolean = True
    Public AutoShutDown As Boolean = False
    ''' <summary>
    ''' Shutdown times are kept as text in the "09:00 PM" form and copied to and from the file
    ''' unparsed; nothing in this module checks their format.
    ''' </summary>
    Public ShutDownSunday As String = "09:00 PM"
    Public ShutDownMonday As String = "09:00 PM"
    Public ShutDownTuesday As String = "09:00 PM"
    Public ShutDownWednesday As String = "09:00 PM"
    Public ShutDownThursday As String = "09:00 PM"
    Public ShutDownFriday As String = "09:00 PM"
    Public ShutDownSaturday As String = "09:00 PM"

    ''' <summary>
    ''' The two pass strings have no initializer, so they stay Nothing until Load fills them from
    ''' the [Security] section.
    ''' </summary>
    Public SecurityDisabled As Boolean = True
    Public SecurityPassUtil As String
    Public SecurityPassAdmin As String

    Public ReceiptLogo As Boolean = True
    ''' <summary>
    ''' Used by both ReceiptOption and ReceiptOption_CI; each is saved by number under the Option
    ''' key of its own receipt section.
    ''' </summary>
    Public Enum ReceiptOptions
        UserDecides = 0
        Yes = 1
        No = 2
    End Enum
    Public ReceiptOption As ReceiptOptions = ReceiptOptions.UserDecides

    Public ReceiptLogoPos As LogoPosition = LogoPosition.Top

    Public ReceiptShowName As Boolean = False
    Public ReceiptShowCardNo As Boolean = True
    Public ReceiptMsgTop1 As String
    Public ReceiptMsgTop2 As String
    Public ReceiptMsgTop3 As String
    Public ReceiptMsgTop4 As String
    Public ReceiptMsgTop5 As String
    Public ReceiptMsgTop6 As String
    Public ReceiptMsgBot1 As String
    Public ReceiptMsgBot2 As String
    Public ReceiptMsgBot3 As String
    Public ReceiptMsgBot4 As String
    Public ReceiptMsgBot5 As String
    Public ReceiptMsgBot6 As String

    Public Enum ReceiptEmailOptions
        UserDecides = 0
        Yes = 1
        No = 2
    End Enum
    ''' <summary>
    ''' Starts at No, the same default Load passes; the choice is stored under [ReceiptCheckout],
    ''' not [Email].
    ''' </summary>
    Public ReceiptEmailOption As ReceiptEmailOptions = ReceiptEmailOptions.No
    Public EmailServer As String        'e-mail server
    Public EmailPort As Integer         'port user for e-mail
    Public EmailUserName As String      'e-mail username
    Public EmailPassword As String      'e-mail password
    Public EmailBcc As String           'bcc option
    Public EmailTestDest As String      'secondary e-mail intended for testing purposes

    'check-in receipt options
    Public ReceiptLogo_CI As Boolean = True
    ''' <summary>
    ''' Check-in receipts carry four top and four bottom lines against six each for checkout, and
    ''' are saved under [ReceiptCheckIN] with the same key names the checkout settings use under
    ''' [ReceiptCheckout].
    ''' </summary>
    Public ReceiptOption_CI As ReceiptOptions = ReceiptOptions.UserDecides
    Public ReceiptLogoPos_CI As LogoPosition = LogoPosition.Top
    Public ReceiptMsgTop1_CI As String
    Public ReceiptMsgTop2_CI As String
    Public ReceiptMsgTop3_CI As String
    Public ReceiptMsgTop4_CI As String
    Public ReceiptMsgBot1_CI As String
    Public ReceiptMsgBot2_CI As String
    Public ReceiptMsgBot3_CI As String
    Public ReceiptMsgBot4_CI As String
    ''' <summary>
    ''' A free string read and written under [ReceiptCheckIN] HoldMatch; this module does not
    ''' interpret it.
    ''' </summary>
    Public Checkin_HoldMatch As String

    Public RFID_LibraryName As String = ""
    Public RFID_country As String = "US"

    ''' <summary>
    ''' Saved by number under [RFID] AFI_Type, with AFI_9E9D (0) as the default both here and in
    ''' Load.
    ''' </summary>
    Public Enum AFI_Types
        AFI_9E9D = 0
        AFI_07C2 = 1
        AFI_Other = 2
        AFI_None = 3
    End Enum
    Public RFID_AFI_Type As AFI_Types = AFI_Types.AFI_9E9D
    Public RFID_AFI_OtherCheckIn As Integer = 158       'AFI for non 9e9d or 07c2 used for checkin and beep
    Public RFID_AFI_OtherCheckOut As Integer = 157      'AFI for non 9e9d or 07c2 used for checkout only and beep

    Public AutomaticUpdates As Boolean = False

    ''' <summary>
    ''' ServerPort 8000 and ServerEnabled False match the defaults Load passes for the [Server]
    ''' section.
    ''' </summary>
    Public ServerPort As Integer = 8000
    Public ServerEnabled As Boolean = False

    'Diagnostic options
    Public DiagAutoReport As Boolean = True
    Public DiagReportCopy As Boolean = False
    Public DiagReportCopyEmail As String = ""

    'FILE
    Public Sub SaveForm(ByVal frm As Form)
        ' SaveForm copies the title-bar flags and window state every time, but position and size
        ' only in Normal state, so a minimized or maximized form leaves the last normal bounds in
        ' place; a minimized form reports Left and Top of -32000, which would otherwise be
        ' captured.
        FormControlBox = frm.ControlBox
        FormMinimizebox = frm.MinimizeBox
        FormMaximizebox = frm.MaximizeBox
        FormWindowState = frm.WindowState
        ' Fully qualified because FormWindowState alone names the module field here, not the enum.
        If frm.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            FormLeft = frm.Left
            FormTop = frm.Top
            FormWidth = frm.Width
            FormHeight = frm.Height
        End If
    End Sub

    ''' <summary>
    ''' Applies the stored Form fields to a form, the reverse of SaveForm. The stored window state
    ''' is set first and assigned again before each of Left, Top, Width and Height. The bounds are
    ''' applied in every state and are the last Normal bounds SaveForm captured, or 0, 0, 1024 by
    ''' 768 if it never ran.
    ''' </summary>
    Public Sub GetForm(ByVal frm As Form)
        frm.WindowState = FormWindowState
        frm.ControlBox = FormControlBox
        frm.MinimizeBox = FormMinimizebox
        frm.MaximizeBox = FormMaximizebox
        frm.WindowState = FormWindowState
        frm.Left = FormLeft
        frm.WindowState = FormWindowState
        frm.Top = FormTop
        frm.WindowState = FormWindowState
        frm.Width = FormWidth
        frm.WindowState = FormWindowState
        frm.Height = FormHeight
    End Sub

    ''' <summary>
    ''' Reads every setting from the INI file section by section, passing a default for each key
    ''' that applies when the key is absent. After the reads it copies AO, CN and CO from the loaded
    ''' SIP values and calls TrayCD, so those last steps must stay below the reads they depend on.
    ''' </summary>
    Public Sub Load()
        ' With On Error Resume Next a statement that throws is skipped and execution continues
        ' with the next one, so one bad key leaves its field at its earlier value instead of
        ' aborting the whole load.
        On Error Resume Next

        Dim ini As New IniFile(IniFilename)
        ' form is loaded/initialized in Startup() and ShowWindow() no need to read options from file for setup purposes

        'Display
        VideoPrompt = ini.GetBoolean("Display", "VideoPrompt", True)
        VideoContinuous = ini.GetBoolean("Display", "VideoContinuous", True)
        DisplayScannerBeep = ini.GetBoolean("Display", "DisplayScannerBeep", False)
        VideoVolume = ini.GetInteger("Display", "VideoVolume", 100)
        VolumeMaximum = ini.GetInteger("Display", "VolumeMaximum", 100)
        DisplayMouse = ini.GetBoolean("Display", "DisplayMouse", True)
        TouchDisabled = ini.GetBoolean("Display", "TouchDisabled", False)
        CheckOutTimer = ini.GetInteger("Display", "CheckOutTimer", 60)
        HideVolumeControlMain = ini.GetBoolean("Display", "HideVolumeControlMain", False)
        HideVolumeControlCheckout = ini.GetBoolean("Display", "HideVolumeControlCheckout", False)

        ' The key text "StartupFullscreen " ends in a space and Save writes the identical text;
        ' changing it in only one place would make the setting fall back to True on every load.
        StartupFullscreen = ini.GetBoolean("Display", "StartupFullscreen ", True)

        'Database
        IPaddress = ini.GetString("Database", "IPaddress", "")
        Port = ini.GetInteger("Database", "Port", 0)
        SIPTimeOut = ini.GetInteger("Database", "SIPTimeOut", 5)
        ' The number from GetInteger is assigned straight to the enum field with no range check,
        ' so a number outside ILStypes is kept as it is; Offline, the receipt options and AFI_Type
        ' are read the same way.
        ILS = ini.GetInteger("Database", "ILS", ILStypes.SIP2)
        SIPlogin = ini.GetString("Database", "SIPlogin", "")
        SIPpassword = ini.GetString("Database", "SIPpassword", "")
        Institution = ini.GetString("Database", "Institution", "")

        'Offline
        Offline = ini.GetInteger("Offline", "Offline", OfflineTypes.InformUser)
        OfflineCable = ini.GetBoolean("Offline", "OfflineCable", False)
        OfflineUseDelinq = ini.GetBoolean("Offline", "OfflineUseDelinq", False)
        OfflineBlocked = ini.GetBoolean("Offline", "OfflineBlocked", True)
        OfflineBarred = ini.GetBoolean("Offline", "OfflineBarred", True)
        OfflineDelinquent = ini.GetBoolean("Offline", "OfflineDelinquent", False)
        OfflineEmail = ini.GetString("Offline", "OfflineEmail", "reportlog@mail.example")

        'Patron Options
        Patron.Options.CanEnterID = ini.GetBoolean("Patron", "PatronCanEnterID", False)
        Patron.Options.CanEnterItem = ini.GetBoolean("Patron", "PatronCanEnterItem", False)
        ' ShowName, PasswordType, ErrorMessageType and FineAllowed are enums stored as integers,
        ' with defaults taken from the enum members Patron.Options declares.
        Patron.Options.ShowName = ini.GetInteger("Patron", "ShowName", Patron.Options.ShowNames.FirstNameOnly)
        Patron.Options.PasswordRequired = ini.GetBoolean("Patron", "PasswordRequired", False)
        Patron.Options.PasswordType = ini.GetInteger("Patron", "PasswordType", Patron.Options.PasswordTypes.Numeric)
        Patron.Options.ErrorMessageType = ini.GetInteger("Patron", "ErrorMessageType", Patron.Options.ErrorMessageTypes.Specific)
        Patron.Options.ErrorMessageTimeout = ini.GetInteger("Patron", "ErrorMessageTimeout", 7)
        Patron.Options.FineEnabled = ini.GetBoolean("Patron", "FineEnabled", True)
        Patron.Options.FineAllowed = ini.GetInteger("Patron", "FineAllowed", Patron.Options.FineAllowedTypes.Limited)
        ' FineLimit is kept as a string, default "100.00", and is not parsed here.
        Patron.Options.FineLimit = ini.GetString("Patron", "FineLimit", "100.00")
        Patron.Options.FineDetails = ini.GetBoolean("Patron", "FineDetails", True)
        Patron.Options.AssociatedItems = ini.GetBoolean("Patron", "AssociatedItems", False)
        Patron.Options.HoldsNotify = ini.GetBoolean("Patron", "HoldsNotify", True)
        Patron.Options.BlockOverdue = ini.GetBoolean("Patron", "BlockOverdue", True)
        Patron.Options.CheckInButtonMain = ini.GetBoolean("Patron", "CheckInButtonMain", False)

        ' MyAcctButton's default depends on Master.Library: True only when it equals
        ' Master.Libraries.Zensadex, otherwise False; a value present in the file overrides
        ' either.
        Dim default_value As Boolean = False
        If Master.Library = Master.Libraries.Zensadex Then
            default_value = True
        End If
        Patron.Options.MyAcctButton = ini.GetBoolean("Patron", "MyAcctButton", default_value)

        'Barcode direction
        Dim skey As String = ""
        ' Only Direction000 to Direction010 are read, so slots 11 to 21 of BarcodeDirection keep
        ' their previous value. A missing key gives Forward.
        For i As Integer = 0 To 10
            ' Format(i, "000") pads to three digits, so i = 0 to 10 gives keys Direction000
            ' through Direction010.
            skey = "Direction" & Format(i, "000")
            BarcodeDirection(i) = ini.GetInteger("Barcode", skey, BarcodeDirectionTypes.Forward)
        Next i
        BarcodeMinLength = ini.GetInteger("Barcode", "MinLength", 10)

        'barcode options
        Barcode.PatronIDvalidationEnable = ini.GetBoolean("Barcode", "PatronIDvalidationEnable", False)
        ' Prefixes are strings, "2" for patron IDs and "3" for item IDs when the keys are absent.
        Barcode.PatronIDprefix = ini.GetString("Barcode", "PatronIDprefix", "2")
        Barcode.PatronIDshowerr = ini.GetBoolean("Barcode", "PatronIDshowerr", False)
        Barcode.ItemIDvalidationEnable = ini.GetBoolean("Barcode", "ItemIDvalidationEnable", False)
        Barcode.ItemIDprefix = ini.GetString("Barcode", "ItemIDprefix", "3")
        Barcode.ItemIDshowerr = ini.GetBoolean("Barcode", "ItemIDshowerr", False)
        Barcode.DemoItems = ini.GetBoolean("Barcode", "DemoItems", False)
        'EnergySaver
        EnergySaverEnabled = ini.GetBoolean("EnergySaver", "Enabled", True)
        AutoShutDown = ini.GetBoolean("EnergySaver", "AutoShutdown", False)
        ShutDownSunday = ini.GetString("EnergySaver", "Sunday", "09:00 PM")
        ShutDownMonday = ini.GetString("EnergySaver", "Monday", "09:00 PM")
        ShutDownTuesday = ini.GetString("EnergySaver", "Tuesday", "09:00 PM")
        ShutDownWednesday = ini.GetString("EnergySaver", "Wednesday", "09:00 PM")
        ShutDownThursday = ini.GetString("EnergySaver", "Thursday", "09:00 PM")
        ShutDownFriday = ini.GetString("EnergySaver", "Friday", "09:00 PM")
        ShutDownSaturday = ini.GetString("EnergySaver", "Saturday", "09:00 PM")

        'Ultrasonic
        UltraZero = ini.GetInteger("Ultrasonic", "UltraZero", 500)
        ' With the defaults 500, 50 and 100, the TrayCD call at the end of Load yields UltraCDmin
        ' 25 and UltraCDmax 75.
        UltraOneCD = ini.GetInteger("Ultrasonic", "UltraOneCD", 50)
        UltraTwoCD = ini.GetInteger("Ultrasonic", "UltraTwoCD", 100)

        'Security
        SecurityDisabled = ini.GetBoolean("Security", "SecurityDisabled", True)
        SecurityPassUtil = ini.GetString("Security", "SecurityPassUtil", "1")
        SecurityPassAdmin = ini.GetString("Security", "SecurityPassAdmin", "3")

        'Receipt Printing: checkout
        ReceiptLogo = ini.GetBoolean("ReceiptCheckout", "Logo", True)
        ReceiptShowName = ini.GetBoolean("ReceiptCheckout", "ShowName", False)
        ReceiptShowCardNo = ini.GetBoolean("ReceiptCheckout", "ShowCardNo", True)
        ' Option and LogoPos are stored by number and become ReceiptOptions and LogoPosition
        ' values on assignment.
        ReceiptOption = ini.GetInteger("ReceiptCheckout", "Option", ReceiptOptions.UserDecides)
        ReceiptLogoPos = ini.GetInteger("ReceiptCheckout", "LogoPos", LogoPosition.Top)
        ReceiptMsgTop1 = ini.GetString("ReceiptCheckout", "MsgTop1", "")
        ReceiptMsgTop2 = ini.GetString("ReceiptCheckout", "MsgTop2", "")
        ReceiptMsgTop3 = ini.GetString("ReceiptCheckout", "MsgTop3", "")
        ReceiptMsgTop4 = ini.GetString("ReceiptCheckout", "MsgTop4", "")
        ReceiptMsgTop5 = ini.GetString("ReceiptCheckout", "MsgTop5", "")
        ReceiptMsgTop6 = ini.GetString("ReceiptCheckout", "MsgTop6", "")
        ReceiptMsgBot1 = ini.GetString("ReceiptCheckout", "MsgBot1", "")
        ReceiptMsgBot2 = ini.GetString("ReceiptCheckout", "MsgBot2", "")
        ReceiptMsgBot3 = ini.GetString("ReceiptCheckout", "MsgBot3", "")
        ReceiptMsgBot4 = ini.GetString("ReceiptCheckout", "MsgBot4", "")
        ReceiptMsgBot5 = ini.GetString("ReceiptCheckout", "MsgBot5", "")
        ReceiptMsgBot6 = ini.GetString("ReceiptCheckout", "MsgBot6", "")

        ReceiptEmailOption = ini.GetInteger("ReceiptCheckout", "ReceiptEmailOption", ReceiptEmailOptions.No)

        'E-mail
        EmailServer = ini.GetString("Email", "EmailServer", "")
        ' EmailPort falls back to 80 when the key is missing.
        EmailPort = ini.GetInteger("Email", "EmailPort", 80)
        EmailUserName = ini.GetString("Email", "EmailUserName", "")
        EmailPassword = ini.GetString("Email", "EmailPassword", "")
        EmailBcc = ini.GetString("Email", "EmailBcc", "")
        EmailTestDest = ini.GetString("Email", "EmailTestDest", "")

        'Receipt Printing: check-in
        ReceiptLogo_CI = ini.GetBoolean("ReceiptCheckIN", "Logo", True)
        ReceiptOption_CI = ini.GetInteger("ReceiptCheckIN", "Option", ReceiptOptions.UserDecides)
        ReceiptLogoPos_CI = ini.GetInteger("ReceiptCheckIN", "LogoPos", LogoPosition.Top)
        ReceiptMsgTop1_CI = ini.GetString("ReceiptCheckIN", "MsgTop1", "")
        ReceiptMsgTop2_CI = ini.GetString("ReceiptCheckIN", "MsgTop2", "")
        ReceiptMsgTop3_CI = ini.GetString("ReceiptCheckIN", "MsgTop3", "")
        ReceiptMsgTop4_CI = ini.GetString("ReceiptCheckIN", "MsgTop4", "")
        ReceiptMsgBot1_CI = ini.GetString("ReceiptCheckIN", "MsgBot1", "")
        ReceiptMsgBot2_CI = ini.GetString("ReceiptCheckIN", "MsgBot2", "")
        ReceiptMsgBot3_CI = ini.GetString("ReceiptCheckIN", "MsgBot3", "")
        ReceiptMsgBot4_CI = ini.GetString("ReceiptCheckIN", "MsgBot4", "")
        Checkin_HoldMatch = ini.GetString("ReceiptCheckIN", "HoldMatch", "")

        'RFID options
        RFID_LibraryName = ini.GetString("RFID", "LibraryName", "")
        ' RFID_country defaults to "US" and the two other-AFI numbers to 158 and 157, matching the
        ' field initializers above.
        RFID_country = ini.GetString("RFID", "country", "US")
        RFID_AFI_Type = ini.GetInteger("RFID", "AFI_Type", AFI_Types.AFI_9E9D)
        RFID_AFI_OtherCheckIn = ini.GetInteger("RFID", "AFI_OtherCheckIn", 158)
        RFID_AFI_OtherCheckOut = ini.GetInteger("RFID", "AFI_OtherCheckOut", 157)

        'server options
        ServerPort = ini.GetInteger("Server", "Port", 8000)
        ServerEnabled = ini.GetBoolean("Server", "Enabled", False)

        'Updates options
        AutomaticUpdates = ini.GetBoolean("Updates", "AutomaticUpdates", False)

        'diag
        DiagAutoReport = ini.GetBoolean("Diag", "AutoReport", True)
        DiagReportCopy = ini.GetBoolean("Diag", "ReportCopy", False)
        DiagReportCopyEmail = ini.GetString("Diag", "ReportCopyEmail", "")

        Payment.CoinEnabled = ini.GetBoolean("Payment", "CoinEnabled", False)
        Payment.CreditCardEnabled = ini.GetBoolean("Payment", "CreditCardEnabled", False)
        Payment.DonateButtonEnabled = ini.GetBoolean("Payment", "DonateButtonEnabled", True)

        'CreditCard Options
        CreditCard.APIloginID = ini.GetString("CreditCard", "APIloginID", "")
        CreditCard.TransactionKey = ini.GetString("CreditCard", "TransactionKey", "")
        CreditCard.PostURL = ini.GetString("CreditCard", "PostURL", "")

        CreditCard.UseQUAVOLOR_TestAccount = ini.GetBoolean("CreditCard", "UseQUAVOLOR_TestAccount", False)
        CreditCard.TestMode = ini.GetBoolean("CreditCard", "TestMode", False)

        CreditCard.UseAlternateAccount = ini.GetBoolean("CreditCard", "UseAlternateAccount", False)
        CreditCard.AlternateAPIlogin = ini.GetString("CreditCard", "AlternateAPIlogin", "")
        CreditCard.AlternateTransactionKey = ini.GetString("CreditCard", "AlternateTransactionKey", "")
        CreditCard.AlternatePostURL = ini.GetString("CreditCard", "AlternatePostURL", "")

        'Media fees
        MediaFees.Enabled = ini.GetBoolean("MediaFees", "Enabled", False)
        ' Count tells how many FeeNNN keys to read; 0, the default, or any negative number runs
        ' the loop zero times and leaves the list empty.
        Dim Count As Integer = ini.GetInteger("MediaFees", "Count", 0)
        ' Cleared first so a second Load replaces the list rather than appending another copy of
        ' every fee.
        MediaFees.Fees.Clear()
        For Loop_counter As Integer = 0 To Count - 1
            Dim mediafee_info As String = ""
            ' Keys run Fee000, Fee001 and so on, the same names and order Save writes.
            Dim mediafee_counter As String = "Fee" & Format(Loop_counter, "000")
            ' A missing key gives "||0|", which splits into four fields: empty Lookin, empty Find,
            ' Price "0" and empty Comment.
            mediafee_info = ini.GetString("MediaFees", mediafee_counter, "||0|")
            ' Fields are separated by "|" in the order Lookin, Find, Price, Comment, so no field
            ' may itself contain "|" or every later field shifts by one position.
            Dim mediafee_array() = mediafee_info.Split("|"c)
            ' Positions 0 to 3 map to Lookin, Find, Price and Comment, mirroring the concatenation
            ' in Save.
            Dim newmediafee As New MediaFees.MediaFee With {.Lookin = mediafee_array(0), .Find = mediafee_array(1), .Price = mediafee_array(2), .Comment = mediafee_array(3)}
            MediaFees.Fees.Add(newmediafee)
        Next

        'Case opener
        CaseOpener.AfterPayment = ini.GetBoolean("CaseOpener", "AfterPayment", False)
        CaseOpener.DuringCheckOut = ini.GetBoolean("CaseOpener", "DuringCheckOut", False)
        CaseOpener.Always = ini.GetBoolean("CaseOpener", "Always", False)

        Desensitizer.DoublePass = ini.GetBoolean("Desensitizer", "DoublePass", False)
        Desensitizer.NoDesensitizer = ini.GetBoolean("Desensitizer", "NoDesensitizer", False)

        Statistics.Email1 = ini.GetString("Statistics", "Email1", "")

        ' AO, CN and CO are copied from Institution, SIPlogin and SIPpassword only after those are
        ' read; Save repeats the same three assignments after writing.
        AO = Institution
        CN = SIPlogin
        CO = SIPpassword

        'language options
        Language.LoadLanguage("English")

        ' Runs after the ultrasonic reads so the derived range matches the loaded calibration; the
        ' language loaded just before is always English, whatever the file holds.
        TrayCD()
    End Sub

    ''' <summary>
    ''' Writes every setting back to the INI file under the same sections and keys Load reads, then
    ''' calls FrmNetSip2.Reset if asked, re-copies AO, CN and CO and calls TrayCD. reset_sip2
    ''' defaults to False, so the reset happens only when a caller passes True.
    ''' </summary>
    Public Sub Save(Optional ByVal reset_sip2 As Boolean = False)

        ' The wait splash is shown and DoEvents processes pending messages so it can paint before
        ' the writes; both lines come before On Error Resume Next, so an error here is not
        ' suppressed.
        SplashWait.Show()
        System.Windows.Forms.Application.DoEvents()

        ' From here on a failing write is skipped rather than raised, so execution goes on to
        ' SplashWait.Hide at the end.
        On Error Resume Next

        Dim ini As New IniFile(IniFilename)

        'Display
        ini.WriteBoolean("Display", "VideoPrompt", VideoPrompt)
        ini.WriteBoolean("Display", "VideoContinuous", VideoContinuous)
        ini.WriteBoolean("Display", "DisplayScannerBeep", DisplayScannerBeep)
        ini.WriteInteger("Display", "VideoVolume", VideoVolume)
        ini.WriteInteger("Display", "VolumeMaximum", VolumeMaximum)
        ini.WriteBoolean("Display", "DisplayMouse", DisplayMouse)
        ini.WriteBoolean("Display", "TouchDisabled", TouchDisabled)
        ini.WriteInteger("Display", "CheckOutTimer", CheckOutTimer)
        ini.WriteBoolean("Display", "HideVolumeControlMain", HideVolumeControlMain)
        ini.WriteBoolean("Display", "HideVolumeControlCheckout", HideVolumeControlCheckout)
        ' Same trailing-space key as in Load; the two texts must match exactly.
        ini.WriteBoolean("Display", "StartupFullscreen ", StartupFullscreen)

        'Database
        ini.WriteString("Database", "IPaddress", IPaddress)
        ini.WriteInteger("Database", "Port", Port)
        ini.WriteInteger("Database", "SIPTimeOut", SIPTimeOut)
        ' Enum fields such as ILS and Offline are written as their numbers, which Load converts
        ' back.
        ini.WriteInteger("Database", "ILS", ILS)
        ini.WriteString("Database", "SIPlogin", SIPlogin)
        ini.WriteString("Database", "SIPpassword", SIPpassword)
        ini.WriteString("Database", "Institution", Institution)

        'Offline
        ini.WriteInteger("Offline", "Offline", Offline)
        ini.WriteBoolean("Offline", "OfflineCable", OfflineCable)
        ini.WriteBoolean("Offline", "OfflineUseDelinq", OfflineUseDelinq)
        ini.WriteBoolean("Offline", "OfflineBlocked", OfflineBlocked)
        ini.WriteBoolean("Offline", "OfflineBarred", OfflineBarred)
        ini.WriteBoolean("Offline", "OfflineDelinquent", OfflineDelinquent)
        ini.WriteString("Offline", "OfflineEmail", OfflineEmail)

        'Patron
        ini.WriteBoolean("Patron", "PatronCanEnterID", Patron.Options.CanEnterID)
        ini.WriteBoolean("Patron", "PatronCanEnterItem", Patron.Options.CanEnterItem)
        ini.WriteInteger("Patron", "ShowName", Patron.Options.ShowName)
        ini.WriteBoolean("Patron", "PasswordRequired", Patron.Options.PasswordRequired)
        ini.WriteInteger("Patron", "PasswordType", Patron.Options.PasswordType)
        ini.WriteInteger("Patron", "ErrorMessageType", Patron.Options.ErrorMessageType)
        ini.WriteInteger("Patron", "ErrorMessageTimeout", Patron.Options.ErrorMessageTimeout)
        ini.WriteBoolean("Patron", "FineEnabled", Patron.Options.FineEnabled)
        ini.WriteInteger("Patron", "FineAllowed", Patron.Options.FineAllowed)
        ini.WriteString("Patron", "FineLimit", Patron.Options.FineLimit)
        ini.WriteBoolean("Patron", "FineDetails", Patron.Options.FineDetails)
        ini.WriteBoolean("Patron", "AssociatedItems", Patron.Options.AssociatedItems)
        ini.WriteBoolean("Patron", "HoldsNotify", Patron.Options.HoldsNotify)
        ini.WriteBoolean("Patron", "BlockOverdue", Patron.Options.BlockOverdue)
        ini.WriteBoolean("Patron", "CheckInButtonMain", Patron.Options.CheckInButtonMain)
        ' Written every time, so once saved the value no longer depends on the Zensadex default in
        ' Load.
        ini.WriteBoolean("Patron", "MyAcctButton", Patron.Options.MyAcctButton)

        'Barcode direction
        Dim skey As String = ""
        ' Same eleven keys Load reads; slots 11 to 21 of BarcodeDirection are never written.
        For i As Integer = 0 To 10
            skey = "Direction" & Format(i, "000")
            ini.WriteInteger("Barcode", skey, BarcodeDirection(i))
        Next i
        ini.WriteInteger("Barcode", "MinLength", BarcodeMinLength)

        'barcode options
        ini.WriteBoolean("Barcode", "PatronIDvalidationEnable", Barcode.PatronIDvalidationEnable)
        ini.WriteString("Barcode", "PatronIDprefix", Barcode.PatronIDprefix)
        ini.WriteBoolean("Barcode", "PatronIDshowerr", Barcode.PatronIDshowerr)
        ini.WriteBoolean("Barcode", "ItemIDvalidationEnable", Barcode.ItemIDvalidationEnable)
        ini.WriteString("Barcode", "ItemIDprefix", Barcode.ItemIDprefix)
        ini.WriteBoolean("Barcode", "ItemIDshowerr", Barcode.ItemIDshowerr)
        ini.WriteBoolean("Barcode", "DemoItems", Barcode.DemoItems)

        'EnergySaver
        ini.WriteBoolean("EnergySaver", "Enabled", EnergySaverEnabled)
        ini.WriteBoolean("EnergySaver", "AutoShutdown", AutoShutDown)
        ini.WriteString("EnergySaver", "Sunday", ShutDownSunday)
        ini.WriteString("EnergySaver", "Monday", ShutDownMonday)
        ini.WriteString("EnergySaver", "Tuesday", ShutDownTuesday)
        ini.WriteString("EnergySaver", "Wednesday", ShutDownWednesday)
        ini.WriteString("EnergySaver", "Thursday", ShutDownThursday)
        ini.WriteString("EnergySaver", "Friday", ShutDownFriday)
        ini.WriteString("EnergySaver", "Saturday", ShutDownSaturday)

        'Ultrasonic
        ini.WriteInteger("Ultrasonic", "UltraZero", UltraZero)
        ' Save writes the ultrasonic calibration as well; SaveUltrasonic writes just these three
        ' keys without the rest.
        ini.WriteInteger("Ultrasonic", "UltraOneCD", UltraOneCD)
        ini.WriteInteger("Ultrasonic", "UltraTwoCD", UltraTwoCD)

        'Security
        ini.WriteBoolean("Security", "SecurityDisabled", SecurityDisabled)
        ini.WriteString("Security", "SecurityPassUtil", SecurityPassUtil)
        ini.WriteString("Security", "SecurityPassAdmin", SecurityPassAdmin)

        'Receipt Printing
        ini.WriteBoolean("ReceiptCheckout", "Logo", ReceiptLogo)
        ini.WriteBoolean("ReceiptCheckout", "ShowName", ReceiptShowName)
        ini.WriteBoolean("ReceiptCheckout", "ShowCardNo", ReceiptShowCardNo)
        ini.WriteInteger("ReceiptCheckout", "Option", ReceiptOption)
        ini.WriteInteger("ReceiptCheckout", "LogoPos", ReceiptLogoPos)
        ini.WriteString("ReceiptCheckout", "MsgTop1", ReceiptMsgTop1)
        ini.WriteString("ReceiptCheckout", "MsgTop2", ReceiptMsgTop2)
        ini.WriteString("ReceiptCheckout", "MsgTop3", ReceiptMsgTop3)
        ini.WriteString("ReceiptCheckout", "MsgTop4", ReceiptMsgTop4)
        ini.WriteString("ReceiptCheckout", "MsgTop5", ReceiptMsgTop5)
        ini.WriteString("ReceiptCheckout", "MsgTop6", ReceiptMsgTop6)
        ini.WriteString("ReceiptCheckout", "MsgBot1", ReceiptMsgBot1)
        ini.WriteString("ReceiptCheckout", "MsgBot2", ReceiptMsgBot2)
        ini.WriteString("ReceiptCheckout", "MsgBot3", ReceiptMsgBot3)
        ini.WriteString("ReceiptCheckout", "MsgBot4", ReceiptMsgBot4)
        ini.WriteString("ReceiptCheckout", "MsgBot5", ReceiptMsgBot5)
        ini.WriteString("ReceiptCheckout", "MsgBot6", ReceiptMsgBot6)

        ini.WriteInteger("ReceiptCheckout", "ReceiptEmailOption", ReceiptEmailOption)

        ' E-mail server settings go to [Email], while the receipt e-mail choice above stays in
        ' [ReceiptCheckout].
        ini.WriteString("Email", "EmailServer", EmailServer)
        ini.WriteInteger("Email", "EmailPort", EmailPort)
        ini.WriteString("Email", "EmailUserName", EmailUserName)
        ini.WriteString("Email", "EmailPassword", EmailPassword)
        ini.WriteString("Email", "EmailBcc", EmailBcc)
        ini.WriteString("Email", "EmailTestDest", EmailTestDest)

        'Receipt Printing: check-in
        ini.WriteBoolean("ReceiptCheckIN", "Logo", ReceiptLogo_CI)
        ini.WriteInteger("ReceiptCheckIN", "Option", ReceiptOption_CI)
        ini.WriteInteger("ReceiptCheckIN", "LogoPos", ReceiptLogoPos_CI)
        ini.WriteString("ReceiptCheckIN", "MsgTop1", ReceiptMsgTop1_CI)
        ini.WriteString("ReceiptCheckIN", "MsgTop2", ReceiptMsgTop2_CI)
        ini.WriteString("ReceiptCheckIN", "MsgTop3", ReceiptMsgTop3_CI)
        ini.WriteString("ReceiptCheckIN", "MsgTop4", ReceiptMsgTop4_CI)
        ini.WriteString("ReceiptCheckIN", "MsgBot1", ReceiptMsgBot1_CI)
        ini.WriteString("ReceiptCheckIN", "MsgBot2", ReceiptMsgBot2_CI)
        ini.WriteString("ReceiptCheckIN", "MsgBot3", ReceiptMsgBot3_CI)
        ini.WriteString("ReceiptCheckIN", "MsgBot4", ReceiptMsgBot4_CI)
        ini.WriteString("ReceiptCheckIN", "HoldMatch", Checkin_HoldMatch)

        'RFID options
        ini.WriteString("RFID", "LibraryName", RFID_LibraryName)
        ini.WriteString("RFID", "country", RFID_country)
        ini.WriteInteger("RFID", "AFI_Type", RFID_AFI_Type)
        ini.WriteInteger("RFID", "AFI_OtherCheckIn", RFID_AFI_OtherCheckIn)
        ini.WriteInteger("RFID", "AFI_OtherCheckOut", RFID_AFI_OtherCheckOut)

        'Updates options
        ini.WriteBoolean("Updates", "AutomaticUpdates", AutomaticUpdates)

        'server options
        ini.WriteInteger("Server", "Port", ServerPort)
        ini.WriteBoolean("Server", "Enabled", ServerEnabled)

        'diag
        ini.WriteBoolean("Diag", "AutoReport", DiagAutoReport)
        ini.WriteBoolean("Diag", "ReportCopy", DiagReportCopy)
        ini.WriteString("Diag", "ReportCopyEmail", DiagReportCopyEmail)

        ini.WriteBoolean("Payment", "CoinEnabled", Payment.CoinEnabled)
        ini.WriteBoolean("Payment", "CreditCardEnabled", Payment.CreditCardEnabled)
        ini.WriteBoolean("Payment", "DonateButtonEnabled", Payment.DonateButtonEnabled)

        'CreditCard options
        ini.WriteString("CreditCard", "APIloginID", CreditCard.APIloginID)
        ini.WriteString("CreditCard", "TransactionKey", CreditCard.TransactionKey)
        ini.WriteString("CreditCard", "PostURL", CreditCard.PostURL)

        ini.WriteBoolean("CreditCard", "UseQUAVOLOR_TestAccount", CreditCard.UseQUAVOLOR_TestAccount)
        ini.WriteBoolean("CreditCard", "TestMode", CreditCard.TestMode)

        ini.WriteBoolean("CreditCard", "UseAlternateAccount", CreditCard.UseAlternateAccount)

        ini.WriteString("CreditCard", "AlternateAPIlogin", CreditCard.AlternateAPIlogin)
        ini.WriteString("CreditCard", "AlternateTransactionKey", CreditCard.AlternateTransactionKey)
        ini.WriteString("CreditCard", "AlternatePostURL", CreditCard.AlternatePostURL)

        'Media fees
        ini.WriteBoolean("MediaFees", "Enabled", MediaFees.Enabled)
        ' Count is written first and equals the list size, so Load reads back exactly the FeeNNN
        ' keys written below; if the list shrank, higher keys from an earlier save stay in the
        ' file but Load stops at Count.
        ini.WriteInteger("MediaFees", "Count", MediaFees.Fees.Count)
        For Loop_counter As Integer = 0 To MediaFees.Fees.Count - 1
            Dim mediafee_info As String = ""
            Dim mediafee As MediaFees.MediaFee = MediaFees.Fees.Item(Loop_counter)
            Dim mediafee_counter As String = "Fee" & Format(Loop_counter, "000")
            ' Builds Lookin|Find|Price|Comment; Lookin "Type", Find "DVD", Price 1 and an empty
            ' Comment give "Type|DVD|1|", which Load splits back into the same four fields.
            mediafee_info = mediafee.Lookin & "|"
            mediafee_info = mediafee_info & mediafee.Find & "|"
            mediafee_info = mediafee_info & mediafee.Price & "|"
            mediafee_info = mediafee_info & mediafee.Comment
            ini.WriteString("MediaFees", mediafee_counter, mediafee_info)

        Next

        'Case opener
        ini.WriteBoolean("CaseOpener", "AfterPayment", CaseOpener.AfterPayment)
        ini.WriteBoolean("CaseOpener", "DuringCheckOut", CaseOpener.DuringCheckOut)
        ini.WriteBoolean("CaseOpener", "Always", CaseOpener.Always)

        ini.WriteBoolean("Desensitizer", "DoublePass", Desensitizer.DoublePass)
        ini.WriteBoolean("Desensitizer", "NoDesensitizer", Desensitizer.NoDesensitizer)

        ini.WriteString("Statistics", "Email1", Statistics.Email1)

        ' Flush comes after every write and before the optional reset, so FrmNetSip2.Reset runs
        ' only after the file has been flushed.
        ini.Flush()

        If reset_sip2 Then
            FrmNetSip2.Reset()
        End If

        ' Re-copied after the reset step so AO, CN and CO match any changed Institution, SIPlogin
        ' or SIPpassword.
        AO = Institution
        CN = SIPlogin
        CO = SIPpassword

        'option setups
        TrayCD()

        ' Hidden only after TrayCD has refreshed the derived range, so the splash stays up for the
        ' whole save.
        SplashWait.Hide()
    End Sub

    ''' <summary>
    ''' Writes only the three ultrasonic calibration keys, leaving every other setting in the file
    ''' untouched, then flushes and refreshes the derived range. Unlike Save it shows no splash and
    ''' never calls FrmNetSip2.Reset.
    ''' </summary>
    Public Sub SaveUltrasonic()
        On Error Resume Next

        Dim ini As New IniFile(IniFilename)

        'Ultrasonic
        ini.WriteInteger("Ultrasonic", "UltraZero", UltraZero)
        ini.WriteInteger("Ultrasonic", "UltraOneCD", UltraOneCD)
        ini.WriteInteger("Ultrasonic", "UltraTwoCD", UltraTwoCD)
        ini.Flush()

        ' Called after the write so UltraCDmin and UltraCDmax follow the new calibration at once.
        TrayCD()
    End Sub

    ''' <summary>
    ''' Derives the CD range from the calibration offsets: UltraCDmin is half of UltraOneCD, and
    ''' UltraCDmax lies midway between UltraOneCD and UltraTwoCD; with 50 and 100 that gives 25 and
    ''' 50 + 25 = 75. UltraZero is not used here. The divisions yield Double and are rounded to
    ''' Integer on assignment, half to even, so UltraOneCD 51 gives 25.5, stored as 26.
    ''' </summary>
    Public Sub TrayCD()
        UltraCDmin = UltraOneCD / 2
        UltraCDmax = UltraOneCD + ((UltraTwoCD - UltraOneCD) / 2)
    End Sub

End Module

End Namespace
