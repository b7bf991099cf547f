''' <summary>
''' Prepares the machine's data folders, works out which self-check unit this computer is, loads the
''' options, and then starts the main session either full screen or in a small window. Load must
''' call SetFolders first, because the first-run check, Migrate and later code all build paths from
''' DataFolder and AppFolder. After that it reads the hardware ID and maps it to a unit, library,
''' scanner port and DLP flag. Both start paths set a shared version string and FlagFullScreen, then
''' run StartCommon, which stops the auto-start countdown, picks a label printer, starts the network
''' form and hides this one. The countdown is started by the touch-calibration timeout or skip.
''' </summary>
Public Class FrmStartup
    ''' <summary>
    ''' Seconds counted by the auto-start timer. The options button resets it to 0.
    ''' </summary>
    Dim TimeElapsed As Double = 0
    ''' <summary>
    ''' Seconds counted toward the touch-calibration timeout, which fires at about 10 seconds.
    ''' </summary>
    Dim TimeCalElapsed As Double = 0
    ''' <summary>
    ''' Starts True and is cleared once calibration times out or is skipped.
    ''' </summary>
    Dim TouchCal As Boolean = True


    ''' <summary>
    ''' Clicking the countdown label does the same as the full-screen button. The choice is saved so
    ''' the next countdown in Timer1_Tick starts in the same mode.
    ''' </summary>
    Private Sub BtRunFullScreen_Click(sender As Object, e As EventArgs) Handles btRunFullScreen.Click, lblAutoRun.Click
        Opt.Options.StartupFullscreen = True
        StartFullScreen()
        Opt.Options.Save(False)
    End Sub
    ''' <summary>
    ''' Stores the small-window choice so a later countdown starts in a window rather than full
    ''' screen.
    ''' </summary>
    Private Sub BtnRunSmall_Click(sender As Object, e As EventArgs) Handles btnRunSmall.Click
        Opt.Options.StartupFullscreen = False
        StartSmall()
        Opt.Options.Save(False)
    End Sub
    Public Sub StartFullScreen()
        ver = "Version " & Application.ProductVersion
        ' Set before StartCommon so the flag is already in place when the network form starts.
        FlagFullScreen = True
        StartCommon()
    End Sub
    Public Sub StartSmall()
        ver = "Version " & Application.ProductVersion
        FlagFullScreen = False
        StartCommon()
    End Sub
    ''' <summary>
    ''' Must run before anything that uses DataFolder, MediaFolder or IniFilename. Each path ends in
    ''' a backslash so file names can be appended directly.
    ''' </summary>
    Public Sub SetFolders()

        ' Normally in "C:\Program Files (x86)\GalviRio\GalviRio"
        AppFolder = Application.StartupPath & "\"

        ' A startup path containing "\bin\" means the program is running from a build folder.
        ' AppFolder is then pointed at the installed location so that Migrate reads the installed
        ' files.
        If AppFolder.Contains("\bin\") Then
            AppFolder = "C:\Program Files (x86)\GalviRio\GalviRio\"
        End If

        ' Set up the data folders

        DataFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & "\GalviRio\"
        UpdateFolder = DataFolder & "Update\"
        MediaFolder = DataFolder & "Media\"
        GalleryFolder = DataFolder & "Gallery\"

        IniFilename = DataFolder & "GalviRio.ini"

        ' CreateDirectory does nothing when the folder already exists. Each call has its own Try,
        ' so a failure on one folder does not skip the others, and failures are not reported.
        Try
            IO.Directory.CreateDirectory(UpdateFolder)
        Catch ex As Exception
        End Try

        Try
            IO.Directory.CreateDirectory(MediaFolder)
        Catch ex As Exception
        End Try

        Try
            IO.Directory.CreateDirectory(GalleryFolder)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Shared tail of both start paths. The status text is shown and repainted before the slower
    ''' printer lookup and network start.
    ''' </summary>
    Public Sub StartCommon()

        lblStatus.Visible = True
        lblStatus.Text = "Looking for SIP server..."
        lblStatus.Refresh()
        ' Stops the countdown so its tick handler cannot call a start method a second time.
        tmrAutoStart.Enabled = False
        ErrMain()
        LabelPrinter = FindLabelPrinter()
        frmNet.Start()
        ' The form is hidden rather than closed, so it stays loaded while the network form runs.
        Me.Hide()

    End Sub
    ''' <summary>
    ''' The first installed printer with "Label" in its name, else "" (no due-date labels).
    ''' </summary>
    Function FindLabelPrinter() As String
        ' The match ignores case because of ToUpper, so both "Office Label Writer" and "label-1"
        ' qualify. The first match in enumeration order wins.
        For Each p As String In Drawing.Printing.PrinterSettings.InstalledPrinters
            If p.ToUpper.Contains("LABEL") Then Return p
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Returns False both for a path that does not exist and for a path that names a file.
    ''' </summary>
    Function FolderExists(ByVal FolderPath As String) As Boolean
        Dim Dir As New IO.DirectoryInfo(FolderPath)
        Return Dir.Exists
    End Function
    ''' <summary>
    ''' Needs ComputerID to be set first, and Load does that just before calling this. The defaults
    ''' are set before the Select, so any unit that does not override them keeps COM1 and no DLP
    ''' support.
    ''' </summary>
    Public Sub GetSelfCheckInfo()

        Dim TempUnitName As String = "unknown"

        ' Defaults
        ScannerPortName = "COM1"
        DLPsupport = False

        Try
            Dim SN As String
            ' The hardware ID is upper-cased so that an ID reported in lower case still matches
            ' the upper-case case labels.
            SN = ComputerID.ToUpper
            ' Several IDs can map to the same unit name and library, so one site can have many
            ' machines.
            Select Case SN

                Case "CG90RW1"
                    TempUnitName = "Maplewood Reading Center"
                    Library = Libraries.Zalsatec

                Case "4HMKZ12"
                    TempUnitName = "Birchdale Town Books"
                    Library = Libraries.Bitterroot

                Case "47PDKD3"
                    TempUnitName = "Cedarton SC2"
                    Library = Libraries.Ixrarex

                Case "47PFKD3"
                    TempUnitName = "Cedarton SC1"
                    Library = Libraries.Ixrarex
                    ' Only a few units override the default scanner port.
                    ScannerPortName = "COM6"

                Case "HDWD-WCAYUN590604"
                    TempUnitName = "Eastvale College"
                    Library = Libraries.SolneTra

                Case "MXL9022QZN"
                    TempUnitName = "Pinehurst Reading Room"
                    Library = Libraries.WestGarderio

                Case "3MNXLN1"
                    TempUnitName = "Pinehurst Reading Room"
                    Library = Libraries.WestGarderio

                Case "1QCRD42"
                    TempUnitName = "Pinehurst Reading Room"
                    Library = Libraries.WestGarderio

                Case "JMR90R1"
                    TempUnitName = "Pinehurst Reading Room"
                    Library = Libraries.WestGarderio

                Case "4KD12F1"
                    TempUnitName = "Pinehurst Reading Room"
                    Library = Libraries.WestGarderio

                Case "6M78QW1"
                    TempUnitName = "Fernbrook Reading Hall"
                    Library = Libraries.Telvavia

                Case "JJRDZ12"
                    TempUnitName = "Ashford Parish SC1"
                    Library = Libraries.Solvifen

                Case "JJSQM22"
                    TempUnitName = "Ashford Parish SC2"
                    Library = Libraries.Solvifen

                Case "8YP54J1"
                    TempUnitName = "Ashford Parish SC3"
                    Library = Libraries.Solvifen

                Case "D9LHM02"
                    TempUnitName = "Brightwater Academy"
                    Library = Libraries.Dalverex

                Case "C29PRD2"
                    TempUnitName = "Brightwater Academy"
                    Library = Libraries.Dalverex

                Case "BJ27773"
                    TempUnitName = "Brightwater Academy"
                    Library = Libraries.Dalverex

                Case "3JQ3D42"
                    TempUnitName = "Stonebridge Books"
                    Library = Libraries.Lied

                Case "3KKCZ22"
                    TempUnitName = "Stonebridge Books"
                    Library = Libraries.Lied

                Case "JM099N2"
                    TempUnitName = "Willowmere District SC1"
                    Library = Libraries.PelteVik

                Case "JM0B9N2"
                    TempUnitName = "Willowmere District SC2"
                    Library = Libraries.PelteVik

                Case "3SW9Z51"
                    TempUnitName = "Kingsbrook"
                    ' DLP support is switched on only for the units that set it here.
                    DLPsupport = True
                    Library = Libraries.Dratator

                Case "FNWYRL1"
                    TempUnitName = "Kingsbrook 201"
                    Library = Libraries.Dratator

                Case "32JNNL1"
                    TempUnitName = "Kingsbrook 201"
                    Library = Libraries.Dratator

                Case "4R5DNL1"
                    TempUnitName = "Harborview"
                    Library = Libraries.Dratator

                Case "6RBCPB1"
                    TempUnitName = "Kingsbrook new"
                    Library = Libraries.Dratator

                Case "5RBCPB1"
                    TempUnitName = "Kingsbrook new"
                    Library = Libraries.Dratator

                Case "DRBCPB1"
                    TempUnitName = "Kingsbrook new"
                    Library = Libraries.Dratator

                Case "BRBCPB1"
                    TempUnitName = "Kingsbrook new"
                    Library = Libraries.Dratator

                Case "HQBCPB1"
                    TempUnitName = "Kingsbrook new"
                    Library = Libraries.Dratator

                Case "7RBCPB1"
                    TempUnitName = "Kingsbrook new"
                    Library = Libraries.Dratator

                Case "1LH1HF1"
                    TempUnitName = "Kingsbrook new"
                    Library = Libraries.Dratator

                Case "7KHTDG1"
                    TempUnitName = "Kingsbrook new"
                    Library = Libraries.Dratator

                Case "H0X5PC1"
                    TempUnitName = "Glenmoor"
                    DLPsupport = True
                    Library = Libraries.Dalnetra

                Case "GRCZ9F1"
                    TempUnitName = "Glenmoor"
                    DLPsupport = True
                    Library = Libraries.Dalnetra

                Case "2DVT1D1" 'new
                    TempUnitName = "Glenmoor"
                    DLPsupport = True
                    Library = Libraries.Dalnetra

                Case "70LWML1"
                    TempUnitName = "Glenmoor Childrens (new)"
                    Library = Libraries.Dalnetra

                Case "GZCVVB1"
                    TempUnitName = "Dana's machine"
                    Library = Libraries.Pelvetra

                Case "6DVT1D1" ' Brand New Think Centre with all new monitor mostly touches work
                    TempUnitName = "Highpeak Main Branch"
                    Library = Libraries.Zensadex

                ' These are being replaced by JMQ70R1
                Case "JMQ70R1"
                    TempUnitName = "Highpeak"
                    Library = Libraries.Zensadex

                Case "JMQ90R1"
                    TempUnitName = "Highpeak"
                    Library = Libraries.Zensadex

                Case "JMQB0R1"
                    TempUnitName = "Highpeak"
                    Library = Libraries.Zensadex

                Case "JMQG0R1"
                    TempUnitName = "Highpeak"
                    Library = Libraries.Zensadex

                Case "JMR40R1"
                    TempUnitName = "Highpeak"
                    Library = Libraries.Zensadex

                Case "JMR50R1"
                    TempUnitName = "Highpeak"
                    Library = Libraries.Zensadex

                Case "JMR60R1"
                    TempUnitName = "Highpeak"
                    Library = Libraries.Zensadex

                Case "JMR70R1"
                    TempUnitName = "Highpeak"
                    Library = Libraries.Zensadex

                Case "JMS40R1"
                    TempUnitName = "Highpeak"
                    Library = Libraries.Zensadex

                Case "JMS50R1"
                    TempUnitName = "Highpeak"
                    Library = Libraries.Zensadex

                Case "29VGV12"
                    TempUnitName = "Highpeak Millbrook"
                    Library = Libraries.Zensadex

                Case "6G3FGB2"
                    TempUnitName = "Highpeak Millbrook"
                    Library = Libraries.Zensadex

                Case "C9FMFJ1"
                    TempUnitName = "Riverbend SC1"
                    Library = Libraries.Braridex

                Case "C1CSXF1"
                    TempUnitName = "Riverbend SC2"
                    Library = Libraries.Braridex

                Case "3RSK4G1"
                    TempUnitName = "Riverbend SC3"
                    Library = Libraries.Braridex

                Case "3T0YLF1"
                    TempUnitName = "Riverbend SC3"
                    Library = Libraries.Braridex

                Case "4LX8DC1"
                    TempUnitName = "Riverbend SCkid"
                    Library = Libraries.Braridex

                Case "2WN5DK1"
                    TempUnitName = "Riverbend SC3"
                    Library = Libraries.Braridex

                Case "BZ2CCK1"
                    TempUnitName = "Riverbend SC"
                    Library = Libraries.Braridex

                Case "MJ0H7PR1"
                    TempUnitName = "Lakeshore Academy"
                    Library = Libraries.PeldaRa

                Case "MJ0ERXTK"
                    TempUnitName = "Lakeshore Academy"
                    Library = Libraries.PeldaRa

                Case "H8RYHC1"
                    TempUnitName = "Sunvale SC1"
                    Library = Libraries.RenlaRa

                Case "6RVL4J1"
                    TempUnitName = "Sunvale SC3"
                    Library = Libraries.RenlaRa

                Case "9WS4JV2"
                    TempUnitName = "Hartwell Children's"
                    DLPsupport = True
                    Library = Libraries.Selvonia
                    ScannerPortName = "COM4"

                Case "9WS3JV2"
                    TempUnitName = "Hartwell Adult"
                    DLPsupport = True
                    Library = Libraries.Selvonia
                    ScannerPortName = "COM4"

                Case "H1F14V1"
                    TempUnitName = "Bluelake SC1"
                    Library = Libraries.Flathead

                Case "H1DZ3V1"
                    TempUnitName = "Bluelake SC2"
                    Library = Libraries.Flathead

                Case "H1F04V1"
                    TempUnitName = "Bluelake SC3"
                    Library = Libraries.Flathead

                Case "H1DX3V1"
                    TempUnitName = "Bluelake SC4"
                    Library = Libraries.Flathead

                Case "H1DT3V1"
                    TempUnitName = "Bluelake SC5"
                    Library = Libraries.Flathead

                Case "H1DV3V1"
                    TempUnitName = "Bluelake SC6"
                    Library = Libraries.Flathead

                Case "J2S1P22"
                    TempUnitName = "Bluelake SC7"
                    Library = Libraries.Flathead

                Case "1Q58T52"
                    TempUnitName = "Bluelake SC8"
                    Library = Libraries.Flathead

                Case "B6PL282"
                    TempUnitName = "Bluelake SC9"
                    Library = Libraries.Flathead

                Case "D7B3YF1"
                    TempUnitName = "Mesaview Children's"
                    Library = Libraries.Pelvetra

                Case "2WN7DK1"
                    TempUnitName = "Mesaview SC1"
                    Library = Libraries.Pelvetra

                Case "2WN3DK1"
                    TempUnitName = "Mesaview SC2"
                    Library = Libraries.Pelvetra

                Case "2RHWCK1"
                    TempUnitName = "Mesaview SC3"
                    Library = Libraries.Pelvetra

                Case "D0GP2W2"
                    TempUnitName = "Larkspur Regional Children's"
                    Library = Libraries.Galvonor

                Case "D0DQ2W2"
                    TempUnitName = "Larkspur Regional Adult"
                    Library = Libraries.Galvonor

                Case "70LXML1"
                    TempUnitName = "Oakhaven"
                    Library = Libraries.PelteVia


                Case "H0K3DK1"
                    TempUnitName = "Oakhaven"
                    Library = Libraries.PelteVia

                Case "HXF9MM1"
                    TempUnitName = "Timberline"
                    Library = Libraries.Fenrefen

                Case "17NC1S2"
                    TempUnitName = "Rosedale"
                    Library = Libraries.Bramevio

                Case "76ZKQL1"
                    TempUnitName = "Quillby Archive"
                    Library = Libraries.TELMERIO

                Case "4JD7FQ1"
                    TempUnitName = "Sagebrook"
                    Library = Libraries.Valmebex

                Case "3DWBPS1"
                    TempUnitName = "Foxworth"
                    Library = Libraries.Tormefen

                Case "4JD8FQ1"
                    TempUnitName = "Prairie Valley Institute"
                    Library = Libraries.LorraVel

                Case "FDN98P1"
                    TempUnitName = "Summit Ridge Institute"
                    Library = Libraries.VelmeZoBraridex

                Case "C2PDRD2"
                    TempUnitName = "Summit Ridge Institute Eastgate"
                    Library = Libraries.VelmeZoLanvozo
                    ScannerPortName = "COM3"

                Case "6N95JB2"
                    TempUnitName = "Crestmont Tech"
                    Library = Libraries.MelveTro

                Case "6N96JB2" 'replacement for unit above
                    TempUnitName = "Crestmont Tech"
                    Library = Libraries.MelveTro

                Case "6N97JB2" 'replacement for unit above
                    TempUnitName = "Crestmont Tech"
                    Library = Libraries.MelveTro


                ' Library is not assigned for an unknown ID, so it keeps whatever value it already
                ' had.
                Case Else
                    TempUnitName = "Unregistered"

            End Select

        Catch ex As Exception
        End Try

        ' Both names get the same text. If ComputerID is Nothing, ToUpper throws, the Catch
        ' swallows it, and both names stay "unknown" instead of "Unregistered".
        LibraryName = TempUnitName
        UnitName = TempUnitName
    End Sub

    ''' <summary>
    ''' Closes the startup form without starting a session.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' Unlike the small-window button, this does not change or save StartupFullscreen, so the next
    ''' countdown still uses the saved mode.
    ''' </summary>
    Private Sub BtnTestMode_Click(sender As Object, e As EventArgs) Handles btnTest.Click
        FlagDebugMode = True
        StartSmall()
    End Sub
    Private Sub FrmStartup_Click(sender As Object, e As EventArgs) Handles Me.Click

    End Sub
    ''' <summary>
    ''' Checks whether the current Windows identity is in the built-in Administrators role. Under
    ''' UAC, a process that is not elevated normally gets False here. Any exception also gives
    ''' False.
    ''' </summary>
    Function CheckAdmin() As Boolean
        Dim hasAdministrativeRight = False
        'Determine if he has administrator right

        Try
            Dim WindowsID As System.Security.Principal.WindowsIdentity
            Dim WindowsPrincipal As System.Security.Principal.WindowsPrincipal
            WindowsID = System.Security.Principal.WindowsIdentity.GetCurrent()
            WindowsPrincipal = New System.Security.Principal.WindowsPrincipal(WindowsID)
            hasAdministrativeRight = WindowsPrincipal.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)
        Catch UnAuthExcept As UnauthorizedAccessException
            hasAdministrativeRight = False
        Catch ex As Exception
            hasAdministrativeRight = False
        End Try

        Return hasAdministrativeRight
    End Function

    Private Sub LoginForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set as the default; the start buttons and the options button set it again later.
        FlagFullScreen = True
        lblStatus.Text = "Loading..."
        lblStatus.Refresh()
        ShowVersion()

        ' Showing the form and pumping messages paints "Loading..." before the slower folder,
        ' migration and WMI work, which runs on the UI thread.
        Me.Show()
        Application.DoEvents()

        SetFolders()
        ' The marker file shows whether setup has already been done, so Migrate runs only on a
        ' machine without it.
        If Not IO.File.Exists(DataFolder & "FirstRun.txt") Then
            ' The marker is written before migrating, so an interrupted migration is not repeated
            ' on the next start.
            CreateFirstRunFile()
            lblStatus.Text = "First Run..."
            lblStatus.Refresh()
            Migrate()
        End If

        ' The ID must be read before GetSelfCheckInfo, which looks it up.
        ComputerID = GetComputerID()
        GetSelfCheckInfo()

        ' Options are loaded only after the folders exist and the unit has been identified.
        GalviRio.Opt.Options.Load()

        ' These buttons are enabled only at the end of loading, after folders, unit info and
        ' options are ready.
        btRunFullScreen.Enabled = True
        btnOptions.Enabled = True
        btnTest.Enabled = True

    End Sub
    ''' <summary>
    ''' Append mode creates the file if it is missing and adds to it otherwise. Errors are ignored
    ''' so that Load continues either way.
    ''' </summary>
    Public Sub CreateFirstRunFile()
        Try
            Using fs As New IO.FileStream(IO.Path.Combine(DataFolder, "FirstRun.txt"), IO.FileMode.Append, IO.FileAccess.Write)
                Using writer As New IO.StreamWriter(fs)
                    writer.Write("This file tells the program that everything has been initialized." & vbCrLf)
                    writer.Write("When it's missing the program will create folders and move files to their" & vbCrLf)
                    writer.Write("correct locations." & vbCrLf)
                    writer.Close()
                End Using
                fs.Close()
            End Using

        Catch ex As Exception
        End Try

    End Sub
    Public Sub ShowVersion()
        'Show the version on the login screen
        Dim tbits() As String
        tbits = Application.ProductVersion.Split(".")
        ver = tbits(0) & "." & tbits(1) & "." & tbits(2)
        lblVersion.Text = "GalviRio " & ver
    End Sub
    ''' <summary>
    ''' FactoryMedia is copied first and then AppFolder itself. If both hold a file with the same
    ''' name, the copy from AppFolder overwrites the first one.
    ''' </summary>
    Private Sub Migrate()
        Dim SourceFolder As String = ""
        SourceFolder = AppFolder & "FactoryMedia\"
        MigrateFiles(SourceFolder)
        SourceFolder = AppFolder
        MigrateFiles(SourceFolder)
    End Sub
    Sub MigrateFiles(OldPath As String)

        Dim dirInfo1 As New System.IO.DirectoryInfo(OldPath)
        Dim fi1 As IO.FileInfo
        Dim fi2 As IO.FileInfo

        ' Only the top level of the folder is read; subfolders are not searched.
        For Each fi1 In dirInfo1.GetFiles("*.*")

            ' Each file has its own Try, so one failed copy does not stop the rest.
            Try
                fi2 = New IO.FileInfo(OldPath & fi1.Name)
                Dim ModDate As DateTime = fi2.LastWriteTime
                ' Remove seconds from date because sometimes the copied file ends up with a time a few seconds older.
                ModDate = ModDate.AddSeconds(-ModDate.Second)

                ' Any extension not listed below goes to DataFolder.
                Dim NewPath As String = DataFolder

                ' Names are lower-cased before the checks. For example, "Intro.WMV" matches ".wmv"
                ' and goes to MediaFolder, while a ".dll" or ".exe" gets an empty path and is not
                ' copied.
                If fi1.Name.ToLower.EndsWith(".ini") Then NewPath = DataFolder
                If fi1.Name.ToLower.EndsWith(".wmv") Then NewPath = MediaFolder
                If fi1.Name.ToLower.EndsWith(".wav") Then NewPath = MediaFolder
                If fi1.Name.ToLower.EndsWith(".jpg") Then NewPath = MediaFolder
                If fi1.Name.ToLower.EndsWith(".dll") Then NewPath = ""
                If fi1.Name.ToLower.EndsWith(".exe") Then NewPath = ""

                If NewPath <> "" Then
                    Dim NewCopy As New IO.FileInfo(NewPath & fi1.Name)
                    ' Copies with overwrite on, so existing files in the data folders are
                    ' replaced.
                    IO.File.Copy(OldPath & fi1.Name, NewPath & fi1.Name, True)

                End If
            Catch ex As Exception
            End Try
        Next

    End Sub
    ''' <summary>
    ''' The check comes before the increment, so the start happens on the tick after TimeElapsed
    ''' reaches 19.9. Using 19.9 rather than 20 allows for rounding when a fractional interval is
    ''' added to a Double again and again. The label is still updated once after the start, even
    ''' though StartCommon has already stopped the timer.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAutoStart.Tick

        If TimeElapsed >= 19.9 Then
            If Opt.Options.StartupFullscreen Then
                StartFullScreen()
            Else
                StartSmall()
            End If

        End If

        TimeElapsed += tmrAutoStart.Interval / 1000
        ' Shows the seconds left. For example, after 5.0 seconds the label reads "15.0 sec".
        lblAutoRun.Text = Format(20 - TimeElapsed, "0.0") & " sec"
    End Sub


    ''' <summary>
    ''' Opening the options stops and resets the countdown and hides its label, so auto-start cannot
    ''' fire while options are being edited.
    ''' </summary>
    Private Sub BtnOptions_Click(sender As Object, e As EventArgs) Handles btnOptions.Click
        FlagFullScreen = True
        tmrAutoStart.Enabled = False
        TimeElapsed = 0
        lblAutoRun.Visible = False
        lblStatus.Text = ""
        frmOptions.Show(Me)
    End Sub

    ''' <summary>
    ''' Reads the product identifying number from WMI and takes the first result only. A blank
    ''' value, the placeholder "0000000" or text containing "O.E.M." is treated as no ID, and the
    ''' disk serial is used instead. Only ManagementException is caught here.
    ''' </summary>
    Private Function GetComputerID() As String

        Dim InfoStr As String = ""

        Dim MOS As System.Management.ManagementObjectSearcher
        Dim MOC As System.Management.ManagementObjectCollection
        Dim MO As System.Management.ManagementObject

        Try

            ' Windows Management Instrumentation (WMI)

            MOS = New System.Management.ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_ComputerSystemProduct")

            ' The short pause is wrapped in DoEvents so the form keeps repainting while WMI
            ' starts.
            Application.DoEvents()
            System.Threading.Thread.Sleep(200)
            Application.DoEvents()

            MOC = MOS.Get

            For Each MO In MOC

                InfoStr = Trim(MO("IdentifyingNumber").ToString())

                Exit For

            Next

        Catch ex As System.Management.ManagementException

            InfoStr = ""
        End Try

        If InfoStr = "" Or InfoStr = "0000000" Or InfoStr.ToUpper.Contains("O.E.M.") Then
            InfoStr = GetHDSerialNo()
        End If

        Return InfoStr
    End Function
    ''' <summary>
    ''' Uses the default WMI namespace and takes the serial number of the first physical media
    ''' entry. The result always starts with "HD", so a disk-based ID cannot be confused with a
    ''' product ID. A missing serial gives "HDUnknown".
    ''' </summary>
    Private Function GetHDSerialNo() As String

        Dim InfoStr As String = ""

        Dim MOS As System.Management.ManagementObjectSearcher
        Dim MOC As System.Management.ManagementObjectCollection
        Dim MO As System.Management.ManagementObject
        Try
            MOS = New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_PhysicalMedia")

            MOC = MOS.Get
            For Each MO In MOC
                InfoStr = Trim(MO("SerialNumber").ToString())
                Exit For
            Next

        Catch ex As System.Management.ManagementException
            InfoStr = ""
        End Try

        If InfoStr = "" Then
            InfoStr = "Unknown"
        End If

        InfoStr = "HD" & InfoStr
        Return InfoStr

    End Function

    ''' <summary>
    ''' Steps by tmrAutoStart's interval rather than its own. Once about 9.9 seconds have built up,
    ''' calibration is treated as timed out.
    ''' </summary>
    Private Sub TmrTouchCalibrate_Tick(sender As Object, e As EventArgs)
        If TimeCalElapsed >= 9.9 Then
            TouchCalibrateTimeout()
        End If
        TimeCalElapsed += tmrAutoStart.Interval / 1000
    End Sub
    ''' <summary>
    ''' Shows the start controls and starts the auto-start countdown, so the countdown only begins
    ''' after calibration ends.
    ''' </summary>
    Sub TouchCalibrateTimeout()
        GroupBox1.Visible = True
        tmrAutoStart.Enabled = True
        TouchCal = False
    End Sub
    ''' <summary>
    ''' Skipping has the same effect as letting calibration time out right away.
    ''' </summary>
    Private Sub BtnSkip_Click(sender As Object, e As EventArgs)
        TouchCalibrateTimeout()
    End Sub
    ''' <summary>
    ''' Returns the address of the first network interface that is up and wired Ethernet.
    ''' PhysicalAddress.ToString gives hex digits with no separators, such as "001122334455".
    ''' Returns "" if there is no such interface or if the lookup throws.
    ''' </summary>
    Private Shared Function GetMAC() As String

        Dim r As String = ""

        Try
            Dim nics As Net.NetworkInformation.NetworkInterface() = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            For Each nic As Net.NetworkInformation.NetworkInterface In nics

                ' Comparing the type's name with "Ethernet" leaves out wireless and loopback
                ' interfaces. Because And does not short-circuit, both conditions are always
                ' evaluated.
                If nic.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up And
                    nic.NetworkInterfaceType.ToString = "Ethernet" Then

                    r = nic.GetPhysicalAddress.ToString
                    Exit For

                End If

            Next nic
        Catch ex As Exception
        End Try
        Return r
    End Function

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles lblVersion.Click

    End Sub
End Class
