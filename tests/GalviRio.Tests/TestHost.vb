Imports System.Net
Imports System.Net.Sockets
Imports GalviRio.Opt
Imports PatronOptions = GalviRio.Opt.Patron.Options

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the stand-in servers started as their own processes, the program's data
''' folder, and pumping the forms' timers while a job runs.
''' </summary>
Public Module TestHost
    Public ReadOnly RepoRoot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", ".."))

    ''' <summary>
    ''' Once for the whole run, as run-galvirio.sh does for a run: every server the program's
    ''' settings name is on this machine, where nothing answers unless a test starts a stand-in and
    ''' sets its port.
    ''' </summary>
    Sub New()
        For Each name In {"GalviRio_com_iii_escon_PatronIOService", "GalviRio_com_galvirio_www_galvirio", "UpdateUrl1", "UpdateUrl2", "UpdateUrl3"}
            GalviRio.My.Settings(name) = New UriBuilder(CStr(GalviRio.My.Settings(name))) With {.Scheme = "http", .Host = "127.0.0.1", .Port = 9}.Uri.ToString()
        Next
        GalviRio.My.Settings("SmtpHost") = "127.0.0.1"
    End Sub

    Public Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    Private ReadOnly Started As New List(Of Process)

    ''' <summary>
    ''' Starts a stand-in from stubs/&lt;name&gt;/bin/Debug with mono and waits for its port. Whatever a
    ''' test leaves running is stopped when the tests end.
    ''' </summary>
    Public Function StartStandIn(name As String, port As Integer, ParamArray args As String()) As Process
        If Started.Count = 0 Then AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Started.ForEach(AddressOf StopStandIn)
        Dim exe = Path.Combine(RepoRoot, "stubs", name, "bin", "Debug", name & ".exe")
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & port & " " & String.Join(" ", args.Select(Function(a) """" & a & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Dim p = Process.Start(psi)
        Started.Add(p)
        p.BeginOutputReadLine()
        p.BeginErrorReadLine()
        Dim until = Date.Now.AddSeconds(15)
        Do
            Try
                Using c As New TcpClient("127.0.0.1", port)
                End Using
                Return p
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Loop While Date.Now < until
        StopStandIn(p)
        Throw New TimeoutException(name & " did not start")
    End Function

    Public Sub StopStandIn(p As Process)
        If p IsNot Nothing AndAlso Not p.HasExited Then p.Kill()
    End Sub

    ''' <summary>
    ''' The settings Options.Load gives a GalviRio.ini with only the server in it, the check-in
    ''' button on the card screen, no payment device and no case opener.
    ''' </summary>
    Sub Settings(port As Integer)
        GalviRio.modGlobals.DataFolder = "\GalviRio\"
        Directory.CreateDirectory("/GalviRio")
        GalviRio.Master.Library = GalviRio.Master.Libraries.NotSet
        Options.ILS = Options.ILStypes.SIP2
        Options.IPaddress = "127.0.0.1"
        Options.Port = port
        Options.SIPTimeOut = 5
        Options.BarcodeMinLength = 10
        Options.Offline = Options.OfflineTypes.InformUser
        Options.OfflineCable = True
        Options.SecurityDisabled = True
        Options.ReceiptOption = Options.ReceiptOptions.UserDecides
        Options.ReceiptOption_CI = Options.ReceiptOptions.UserDecides
        Options.ReceiptEmailOption = Options.ReceiptEmailOptions.No
        PatronOptions.PasswordRequired = False
        PatronOptions.PasswordType = PatronOptions.PasswordTypes.Numeric
        PatronOptions.FineEnabled = True
        PatronOptions.FineAllowed = PatronOptions.FineAllowedTypes.Limited
        PatronOptions.FineLimit = 100
        PatronOptions.FineDetails = False
        PatronOptions.HoldsNotify = True
        PatronOptions.AssociatedItems = False
        PatronOptions.MyAcctButton = False
        PatronOptions.CheckInButtonMain = True
        Barcode.PatronIDvalidationEnable = False
        Barcode.ItemIDvalidationEnable = False
        Barcode.DemoItems = False
        MediaFees.Enabled = False
        MediaFees.Fees.Clear()
        Payment.CoinEnabled = False
        Payment.CreditCardEnabled = False
        CaseOpener.AfterPayment = False
        CaseOpener.DuringCheckOut = False
        CaseOpener.Always = False
    End Sub

    ''' <summary>Points the kiosk's SIP2 link (FrmNetSip2) at Options.Port, as frmNet.Start or an Options save does.</summary>
    Sub Link()
        If Forms.FrmNetSip2.tmrSIP.Enabled Then Forms.FrmNetSip2.Reset() Else Forms.FrmNetSip2.Start(False)
        Pump(Function() False, 1)
    End Sub

    ''' <summary>Starts the SIP2/PatronIO stand-in on the ports, applies Settings and links the kiosk to it (the hello answered).</summary>
    Function StartServer(port As Integer, Optional patronIoPort As Integer = 0) As Process
        Dim server = StartStandIn("Sip2Server", port, If(patronIoPort = 0, FreePort(), patronIoPort).ToString())
        Try
            Settings(port)
            Link()
            Forms.frmNet.SipServerHello()
            Assert.True(Pump(Function() Forms.frmNet.SIPreplyReady AndAlso Not Forms.FrmOffline.Offline))
            Return server
        Catch
            StopStandIn(server)
            Throw
        End Try
    End Function

    ''' <summary>Taps the controls once the modal dialog shows (a tick after, when its Shown has run).</summary>
    Sub WhenShown(dialog As Form, ParamArray taps As Control())
        Dim seen As Boolean = False
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               If Not dialog.Visible Then Return
                               If Not seen Then seen = True : Return
                               t.Stop()
                               For Each c In taps
                                   Tap(c)
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>PDFs the CUPS PDF printer wrote since the time.</summary>
    Function PdfsSince(t As Date) As Integer
        Dim dir = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Return If(Directory.Exists(dir), Directory.GetFiles(dir, "*.pdf").Count(Function(p) File.GetLastWriteTime(p) >= t), 0)
    End Function

    ''' <summary>Dark pixels the grid draws inside the row: none when its text is only stored.</summary>
    Function DarkPixelsInRow(grid As DataGridView, row As Integer) As Integer
        Using bmp As New Drawing.Bitmap(grid.Width, grid.Height)
            grid.DrawToBitmap(bmp, New Drawing.Rectangle(0, 0, grid.Width, grid.Height))
            Dim r = grid.GetRowDisplayRectangle(row, False)
            Dim dark = 0
            For x = r.Left + 2 To r.Right - 2
                For y = r.Top + 1 To r.Bottom - 2
                    If bmp.GetPixel(x, y).GetBrightness() < 0.4 Then dark += 1
                Next
            Next
            Return dark
        End Using
    End Function

    ''' <summary>The program's default form instances (My.Forms) on the test's thread.</summary>
    Friend ReadOnly Property Forms As GalviRio.My.MyProject.MyForms
        Get
            Return GalviRio.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Clicks a label, key or button the way a tap does.</summary>
    Public Sub Tap(c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs the message loop (the forms' timers) until done() or the time is up.</summary>
    Public Function Pump(done As Func(Of Boolean), Optional seconds As Double = 30) As Boolean
        Dim until = Date.Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If done() Then Return True
            Threading.Thread.Sleep(10)
        Loop While Date.Now < until
        Return done()
    End Function
End Module
