''' <summary>
''' Sends log records to a web service through the GalvirioWeb.galvirio proxy, each stamped with the
''' local time to the millisecond plus ComputerID and LibraryName. Start can show the form at (1024,
''' 0), then wires the completion handler and enables a timer. Every tick of that timer sends a
''' "Hello" record carrying ver. Button1 sends a test record synchronously and shows the reply.
''' </summary>
Public Class frmWebservice
  Inherits System.Windows.Forms.Form
  Const mkey As String = "SERVICE_KEY_PLACEHOLDER"
    Public WithEvents Ws As New GalvirioWeb.galvirio
    Public test As String = ""
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MsgBox("sending")
        Dim mfname As String = Format(Now, "yyyy/MM/dd HH:mm:ss.fff")
    MsgBox(Ws.GalviRioLog2(mkey, mfname, ComputerID, LibraryName, "Test", "This is a button test"))
  End Sub
  Public Sub _weblog(ByVal command As String, ByVal data As String)
    Dim mfname As String = Format(Now, "yyyy/MM/dd HH:mm:ss.fff")
    ' Returns at once; the reply arrives through GalviRioLog2Completed.
    Ws.GalviRioLog2Async(mkey, mfname, ComputerID, LibraryName, command, data)
  End Sub
    Public Sub _weblog()
        Dim mfname As String = Format(Now, "yyyy/MM/dd HH:mm:ss.fff")
        Ws.GalviRioLog2Async(mkey, mfname, ComputerID, LibraryName, "", test)
        ' The string was already passed to the call, so clearing test here does not change what is
        ' sent.
        test = ""
    End Sub
    Private Sub Weblog_completed(ByVal sender As Object, ByVal e As GalviRio.GalvirioWeb.GalviRioLog2CompletedEventArgs)
    End Sub
    Public Sub Start(Optional Show_me As Boolean = False)
        If Show_me Then
            MyBase.Show()
            Me.Location = New Point(1024, 0)
        End If

        AddHandler Me.Ws.GalviRioLog2Completed, AddressOf Me.Weblog_completed
        Me.tmrWeblog.Enabled = True
    End Sub

    Private Sub TmrWeblog_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrWeblog.Tick
        Call _weblog("Hello", ver)
    End Sub
End Class
