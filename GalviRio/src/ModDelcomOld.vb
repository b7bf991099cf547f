' Opens a USB I/O device through its Win32 driver and exchanges fixed eight-byte command packets
' with it. OpenDevice reads the device path from the registry and stores an open handle in the
' shared hDevice. SendPacket sends every packet in one DeviceIoControl call, and the output and
' input routines build their commands on top of it. OpenDevice must succeed first, because
' SendPacket does nothing while hDevice is zero or below; CloseDevice sets it back to zero.
Imports Microsoft.Win32
Module ModDelcomOld

    ''' <summary>
    ''' Request layout is six single bytes then a Short, eight bytes with no padding, which is why
    ''' SendPacket passes 8 plus Length as the input size.
    ''' </summary>
    Public Structure PacketStructure
        Dim Recipient As Byte
        Dim DeviceModel As Byte
        Dim MajorCmd As Byte
        Dim MinorCmd As Byte
        Dim DataLSB As Byte
        Dim DataMSB As Byte
        Dim Length As Short
    End Structure

    Public Structure RetPacketStructure
        Dim B0 As Byte
        Dim B1 As Byte
        Dim B2 As Byte
        Dim B3 As Byte
        Dim B4 As Byte
        Dim B5 As Byte
        Dim B6 As Byte
        Dim B7 As Byte
    End Structure

    Public Structure SECURITY_ATTRIBUTES
        Dim nLength As Short
        Dim lpSecurityDescriptor As Short
        Dim bInheritHandle As Boolean
    End Structure

    Public Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As Integer, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Boolean
    Public Declare Function DeviceIoControl Lib "kernel32" (ByVal hDevice As Integer, ByVal dwIocontrolCode As Integer, ByRef lpBuffer As PacketStructure, ByVal nInBufferSize As Integer, ByRef lpOutBuffer As RetPacketStructure, ByVal nOutBufferSize As Integer, ByRef lpBytesReturned As Integer, ByVal lpOverLapped As Integer) As Boolean

    Private Const HKEY_LOCAL_MACHINE = &H80000002
    Private Const GENERIC_READ As Integer = &H80000000
    Private Const GENERIC_WRITE As Integer = &H40000000
    Private Const FILE_SHARE_WRITE As Integer = &H2
    Private Const FILE_SHARE_READ As Integer = 1
    Private Const OPEN_EXISTING As Integer = 3
    Private Const CTL_CODE_SEND_PACKET As Integer = 2236456
    Const ERROR_SUCCESS = 0

    ''' <summary>
    ''' Shared by every routine in the module; a value of zero or below means no open device, and
    ''' SendPacket then skips the driver call.
    ''' </summary>
    Public hDevice As Long
    Public lpDeviceName As String


    Public Function OpenDevice() As Boolean
        On Error GoTo Error2
        ' If the key is absent, OpenSubKey yields Nothing, the next line throws, and On Error
        ' jumps to Error2, which returns False.
        Dim hRegKey As RegistryKey = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Services\Delcom\USBIODS\Parameters\", False)
        lpDeviceName = hRegKey.GetValue("DeviceName", "")
        hRegKey.Close()
        If lpDeviceName = "" Then
            lpDeviceName = "Device Not Found!"
            Return 0
        End If

        If Right(lpDeviceName, 1) <> "}" Then
            lpDeviceName = Left(lpDeviceName, (Len(lpDeviceName) - 1))
        End If
        hDevice = CreateFile(lpDeviceName, GENERIC_READ Or GENERIC_WRITE, FILE_SHARE_READ Or FILE_SHARE_WRITE, 0, OPEN_EXISTING, 0, 0)

        ' CreateFile reports failure as -1, which this test for zero or below catches.
        If (hDevice <= 0) Then
            lpDeviceName = "Device Not Found!"
            Return 0
        Else
            Return 1
        End If
Error2:
        Return 0
    End Function

    ' ***** CLOSE OUTPUT DEVICE *****
    Public Function CloseDevice() As Boolean
        On Error GoTo Error2
        ' Zeroing the handle after closing makes later SendPacket calls do nothing until
        ' OpenDevice runs again.
        CloseDevice = CloseHandle(hDevice)
        hDevice = 0
Error2:
    End Function

    ''' <summary>
    ''' The caller's packet is changed in place, since it is passed ByRef and its first two bytes
    ''' are overwritten. When the handle is not open or the call fails, the result keeps its default
    ''' value with all eight bytes zero, so callers read zeros rather than an error.
    ''' </summary>
    Public Function SendPacket(ByRef TxPacket As PacketStructure) As RetPacketStructure
        On Error GoTo Error2
        Dim RetVal As Boolean
        Dim RetPacket As RetPacketStructure
        Dim SizePacket As Long
        If hDevice > 0 Then
            SizePacket = 0
            TxPacket.Recipient = &H8
            TxPacket.DeviceModel = &H12
            ' Every caller here sets Length to 0, so exactly 8 bytes go out and up to 8 come back.
            RetVal = DeviceIoControl(hDevice, CTL_CODE_SEND_PACKET, TxPacket, 8 + TxPacket.Length, RetPacket, 8, SizePacket, 0)

            If RetVal <> 0 Then
                SendPacket = RetPacket
            End If
        End If

Error2:
    End Function

    ''' <summary>
    ''' Switching on puts the bit mask in DataLSB, and switching off puts the same mask in DataMSB;
    ''' for example, BitNum 3 gives mask 8. BitNum must be 0 to 7, because 2^8 is 256 and CByte
    ''' throws for any value above 255.
    ''' </summary>
    Sub DelcomOutput(ByVal BitNum As Integer, ByVal OnOff As Boolean)
        Dim OutPacket As PacketStructure
        OutPacket.MajorCmd = &HA
        OutPacket.MinorCmd = &HC
        OutPacket.Length = 0
        If OnOff = True Then
            OutPacket.DataLSB = CByte(2 ^ BitNum)
            OutPacket.DataMSB = CByte(0)
        Else
            OutPacket.DataLSB = CByte(0)
            OutPacket.DataMSB = CByte(2 ^ BitNum)
        End If
        SendPacket(OutPacket)
    End Sub
    ''' <summary>
    ''' Tests one bit of the returned B0. For BitNum 2 the mask is 4, so a B0 of 6 gives True and a
    ''' B0 of 5 gives False; a skipped or failed send leaves B0 at 0 and gives False.
    ''' </summary>
    Function DelcomInput(ByVal BitNum As Integer) As Boolean
        Dim OutPacket As PacketStructure
        Dim RetStatus As RetPacketStructure
        OutPacket.MajorCmd = &HB
        OutPacket.MinorCmd = 0
        OutPacket.Length = 0
        RetStatus = SendPacket(OutPacket)
        If (RetStatus.B0 And CInt(2 ^ BitNum)) <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Sends the same read command but returns all of B0, from 0 to 255, or 0 when the send did not
    ''' happen.
    ''' </summary>
    Function DelcomInput() As Integer
        Dim OutPacket As PacketStructure
        Dim RetStatus As RetPacketStructure
        OutPacket.MajorCmd = &HB
        OutPacket.MinorCmd = 0
        OutPacket.Length = 0
        RetStatus = SendPacket(OutPacket)
        Return RetStatus.B0
    End Function

End Module
