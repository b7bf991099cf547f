' Holds the table of user-facing message strings and plays voice prompt sound files. LoadLanguage
' resets the table to built-in English defaults with LoadDefault. It then overlays any non-empty
' entries from the Language.ini section named after the chosen language. Sound and
' Sound_Background each start a new thread per file so the caller does not wait for playback,
' while a shared counter tracks unfinished Sound playbacks. Volume changes go through MSound and
' are mirrored in CurrentVolume.
Imports System.Threading
Imports System.Media
Module Language
    Private Const MessMax As Integer = 100
    ''' <summary>
    ''' Indices 0 to 100; index 0 is never used. Slots 57 to 70 and 79 to 100 stay empty unless the
    ''' ini file fills them.
    ''' </summary>
    Public Mess(MessMax) As String
    Public LangID As String = "en"
    Public muted As Boolean = False
    ''' <summary>
    ''' Counts Sound threads that have started and not yet finished. It changes only through
    ''' Interlocked, because playback threads decrement it concurrently.
    ''' </summary>
    Private _SoundIsBusy As Integer = 0
    Private SoundToPlay As String = ""
    Public CurrentVolume As Integer = 100
    ''' <summary>
    ''' True while at least one Sound playback is in progress; Sound_Background playbacks are not
    ''' counted.
    ''' </summary>
    Public ReadOnly Property SoundIsBusy() As Boolean
        Get
            If _SoundIsBusy > 0 Then
                Return (True)
            Else
                Return (False)
            End If
        End Get
    End Property

    Public Sub LoadLanguage(ByVal lname As String)
        ' Any error, such as a missing ini file, is skipped, leaving in place whatever defaults
        ' LoadDefault already set.
        On Error Resume Next
        'CW1036
        Select Case UCase(lname)
            Case "CHINESE-SIMPLIFIED"
                LangID = "CS"
            Case "CHINESE-TRADITIONAL"
                LangID = "CT"
            Case Else
                LangID = Mid(UCase(lname), 1, 2)
        End Select
        Dim xIni As IniFile = New IniFile(DataFolder + "Language.ini")
        Dim DefValue As String = ""
        Dim section As String
        Dim entry As String

        'First load the default values
        LoadDefault()
        ' Keys are the index padded to three digits, so index 7 reads key "007". The section is
        ' named by lname itself, not by LangID, and empty or missing entries keep the default.
        For i As Integer = 1 To MessMax
            entry = Format(i, "000")
            DefValue = ""
            DefValue = xIni.GetString(lname, entry, "")
            If DefValue <> "" Then
                Mess(i) = DefValue
            End If
        Next i

    End Sub


    Public Sub LoadDefault()
        ' Clears every slot to Nothing first, so texts from a previously loaded language do not
        ' linger in slots that have no default.
        Array.Clear(Mess, 0, Mess.Length)
        Mess(1) = "Hello"
        Mess(2) = "Welcome to the Self Checkout Station!"
        Mess(3) = "Please scan your library card by placing it in the tray."
        Mess(4) = "Error"
        Mess(5) = "Sorry, the Library computer system has a problem."
        Mess(6) = "Sorry, no response from Library computer."
        Mess(7) = "Sorry your account was not found.  Please check with the Librarian or try again."
        Mess(8) = "Sorry, there was a problem accessing your account.  Please check with an attendant."
        Mess(9) = "Login Failed."
        Mess(10) = "Network failure."
        Mess(11) = "Status Offline."
        Mess(12) = "User Not Found."
        Mess(13) = "Password"
        Mess(14) = "Check In Items"
        Mess(15) = "Check Out Items"
        Mess(16) = "Select a language"
        Mess(17) = "Go back"
        Mess(18) = "Scan your first item by placing it in the tray."
        Mess(19) = "Scan your next item by placing it in the tray."
        Mess(20) = "Touch here to Exit"
        Mess(21) = "Items Checked Out"
        Mess(22) = "Item"
        Mess(23) = "Title"
        Mess(24) = "Item Not Found."
        Mess(25) = "This item was not found.  Please check with the Librarian or try again."
        Mess(26) = "Sorry, you may not check out this item."
        Mess(27) = "Other"
        Mess(28) = "Book"
        Mess(29) = "Magazine"
        Mess(30) = "Journal"
        Mess(31) = "Audio Tape"
        Mess(32) = "VHS"
        Mess(33) = "CD/DVD"
        Mess(34) = "Diskette"
        Mess(35) = "Book with Diskette"
        Mess(36) = "Book with CD"
        Mess(37) = "Book with Audio Tape"
        Mess(38) = "Secure"
        Mess(39) = "The item was removed too early"
        Mess(40) = "Please place the item in the tray again"
        Mess(41) = "Unable to read barcode"
        Mess(42) = "Try turning the card"
        Mess(43) = "Try turning the item"
        Mess(44) = "Processing"
        Mess(45) = "Would you like a receipt?"
        Mess(46) = "Yes"
        Mess(47) = "No"
        Mess(48) = "The item is upside down."
        Mess(49) = "Done"
        Mess(50) = "Please take your receipt and have a nice day."
        Mess(51) = "Thank you and have a nice day."
        Mess(52) = "Please remove your library card."
        Mess(53) = "Please leave the item in the tray while it is being processed."
        Mess(54) = "Please remove the item."
        Mess(55) = "You have holds ready for pickup."
        Mess(56) = "Please see the circulation desk to check out this item."
        Mess(71) = "Please scan LIBRARY barcode on front of item. (That was the publisher barcode.)"
        Mess(72) = "Please enter your PIN."
        Mess(73) = "Toy"
        Mess(74) = "Pass"
        Mess(75) = "Launch Pass"
        Mess(76) = "Kit"
        Mess(77) = "Interlibrary Loan"
        Mess(78) = "CD-ROM"

    End Sub


    '   /////////////////////////////////////////////////////////////////////
    Public Sub Sound(ByVal LangID As String, ByVal wav As String)
        On Error Resume Next
        frmVoiceCommand.GetVoiceCommand()
        ' The file name combines the given language code and prompt name. For example, LangID "en"
        ' and wav "Hello" give MediaFolder + "en_Hello.WAV".
        SoundToPlay = MediaFolder + LangID + "_" + wav + ".WAV"
        ' The counter is raised before the thread starts, so SoundIsBusy is already True when
        ' Sound returns. Overlapping calls each start their own thread and may play at the same
        ' time.
        Interlocked.Increment(_SoundIsBusy)
        Dim SoundThread As Threading.Thread
        SoundThread = New Threading.Thread(AddressOf Sound_Thread)
        ' The path is passed as the thread argument, so a later call that rewrites SoundToPlay
        ' does not change what this thread plays.
        SoundThread.Start(SoundToPlay)
    End Sub

    Private Sub Sound_Thread(ByVal file As Object)
        On Error Resume Next
        Using sp As New System.Media.SoundPlayer(CStr(file))
            sp.load()
            sp.playsync()
        End Using
        frmVoiceCommand.GetVoiceCommand()
        ' This decrement still runs when loading or playing fails, because On Error Resume Next
        ' continues past the failed lines.
        Interlocked.Decrement(_SoundIsBusy)
    End Sub


    Public Sub Sound_Background(ByVal wav As String)
        Dim SoundThread As Threading.Thread = New Thread(AddressOf SoundNewThread)
        SoundThread.Start(wav)
    End Sub
    ''' <summary>
    ''' Plays a file under MediaFolder with no language prefix and without touching the busy
    ''' counter.
    ''' </summary>
    Public Sub SoundNewThread(ByVal data As Object)
        On Error Resume Next
        Using sp As SoundPlayer = New SoundPlayer(MediaFolder & data.ToString)
            sp.PlaySync()
        End Using
    End Sub
    Public Sub SetVolume(ByVal level As Integer)
        Dim vol As New MSound
        vol.SetVolume(level)
        CurrentVolume = level
    End Sub
    Public Sub Mute(ByVal m As Boolean)
        Dim vol As New MSound
        muted = m
        If m = True Then
            vol.SetVolume(0)
            CurrentVolume = 0
        Else
            ' Unmuting sets the level to MessMax, which is 100, rather than the level held before
            ' muting.
            vol.SetVolume(MessMax)
            CurrentVolume = MessMax
        End If
    End Sub
End Module
