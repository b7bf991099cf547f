Imports System.Net.Sockets

''' <summary>
''' The kiosk's TCP server (frmTCPserver) on the port the options give: HELLO, and SIP2 text
''' relayed to the SIP2 stand-in, with a loopback client.
''' </summary>
Public Class TcpServerTests

    ''' <summary>One reply, up to its CR, while the kiosk's timers run.</summary>
    Private Shared Function Reply(s As NetworkStream) As String
        Dim text = ""
        Pump(Function()
                 While s.DataAvailable
                     text &= ChrW(s.ReadByte())
                 End While
                 Return text.EndsWith(vbCr)
             End Function, 10)
        Return text
    End Function

    <Fact>
    Public Sub A_client_on_the_configured_port_gets_hello_and_its_SIP2_request_answered()
        Dim server = StartServer(FreePort())
        Dim port = FreePort()
        GalviRio.Opt.Options.ServerPort = port
        GalviRio.Opt.Options.ServerEnabled = True
        Try
            Forms.frmTCPserver.Start()
            Dim c As TcpClient = Nothing
            Assert.True(Pump(Function()
                                 Try
                                     c = New TcpClient("127.0.0.1", port)
                                 Catch ex As SocketException
                                 End Try
                                 Return c IsNot Nothing
                             End Function, 15))
            Using c
                Dim s = c.GetStream()
                s.Write(Text.Encoding.ASCII.GetBytes("HELLO" & vbCr), 0, 6)
                Assert.Equal("Hello to you" & vbCr, Reply(s))
                s.Write(Text.Encoding.ASCII.GetBytes("9900302.00" & vbCr), 0, 11)
                Assert.StartsWith("98", Reply(s))
                ' A second client's part-sent line is kept for it when the first client's BYE takes its row.
                Using c2 As New TcpClient("127.0.0.1", port)
                    Dim rows = Forms.frmTCPserver.lvConn.Items
                    Assert.True(Pump(Function() rows.Count = 2, 10))
                    Dim s2 = c2.GetStream()
                    s2.Write(Text.Encoding.ASCII.GetBytes("HEL"), 0, 3)
                    Pump(Function() False, 1)
                    s.Write(Text.Encoding.ASCII.GetBytes("BYE" & vbCr), 0, 4)
                    Assert.True(Pump(Function() rows.Count = 1, 10))
                    s2.Write(Text.Encoding.ASCII.GetBytes("LO" & vbCr), 0, 3)
                    Assert.Equal("Hello to you" & vbCr, Reply(s2))
                End Using
            End Using
        Finally
            GalviRio.Opt.Options.ServerEnabled = False
            StopStandIn(server)
        End Try
    End Sub
End Class
