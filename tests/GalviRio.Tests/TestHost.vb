Imports System.Net
Imports System.Net.Sockets

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the stand-in servers started as their own processes, the program's data
''' folder, and pumping the forms' timers while a job runs.
''' </summary>
Public Module TestHost
    Public ReadOnly RepoRoot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", ".."))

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
