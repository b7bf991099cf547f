' Stand-in for the Delcom USB I/O board driver (HIDIOWINCS.DelcomHID), a Windows-only DLL.
' The boards are simulated in memory. Which boards are plugged in comes from the environment
' variable GALVIRIO_DELCOM, a comma list of the roles of boards 1, 2, 3 as the jumpers on port 0
' give them (7 case opener, 6 main I/O, 5 X7, 3 X7D), e.g. "6,5". None by default.
' Ports latch what is written; a pin reads low when it was written low, when it is a role jumper
' that is 0, or when something outside holds it low (Low0/Low1, set by a run or a test).
Namespace Global.HIDIOWINCS
    Public Class DelcomHID
        Public Class Board
            Public Role As UInteger
            Public Port0 As UInteger = &HFF
            Public Port1 As UInteger = &HFF
            Public Low0 As UInteger
            Public Low1 As UInteger
            ''' <summary>The last 32 writes, for a test to read.</summary>
            Public ReadOnly Writes As New List(Of UInteger())
        End Class

        Public Shared ReadOnly Boards As New List(Of Board)

        Shared Sub New()
            Dim roles = If(Environment.GetEnvironmentVariable("GALVIRIO_DELCOM"), "")
            For Each r In roles.Split(","c)
                If r.Trim() <> "" Then Boards.Add(New Board With {.Role = CUInt(r.Trim())})
            Next
        End Sub

        Private Opened As Board

        Public Function OpenNthDevice(n As Integer) As Integer
            SyncLock Boards
                Opened = If(n >= 1 AndAlso n <= Boards.Count, Boards(n - 1), Nothing)
            End SyncLock
            Return If(Opened Is Nothing, 1, 0)
        End Function

        Public Function GetDeviceName() As String
            Return If(Opened Is Nothing, "", "Delcom USB I/O (simulated, role " & Opened.Role & ")")
        End Function

        Public Sub SetupPorts(port0 As UInteger, port1 As UInteger)
        End Sub

        Public Function ReadPorts(ByRef port0 As UInteger, ByRef port1 As UInteger) As Integer
            If Opened Is Nothing Then Return 1
            SyncLock Opened
                port0 = Opened.Port0 And Not Opened.Low0 And (&HF8UI Or Opened.Role)
                port1 = Opened.Port1 And Not Opened.Low1
            End SyncLock
            Return 0
        End Function

        Public Function WritePorts(port0 As UInteger, port1 As UInteger) As Integer
            If Opened Is Nothing Then Return 1
            SyncLock Opened
                Opened.Port0 = port0 And &HFFUI
                Opened.Port1 = port1 And &HFFUI
                Opened.Writes.Add({Opened.Port0, Opened.Port1})
                If Opened.Writes.Count > 32 Then Opened.Writes.RemoveAt(0)
            End SyncLock
            Return 0
        End Function
    End Class
End Namespace
