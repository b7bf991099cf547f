''' <summary>
''' Wraps a native USB reader driver, FEUSB.DLL, for the rest of the program: it declares the
''' driver's exported functions and adds small helpers on top of them. ScanAndOpen finds the first
''' device and stores its handle in the shared iDevHnd. Transmit, Receive, Reset and SetTimeout all
''' use that handle, so ScanAndOpen has to succeed before any of them is called. Transmit and
''' Receive convert between .NET strings and byte arrays, one byte per character. When the DLL
''' cannot be loaded, each helper treats that as an ordinary failure instead of throwing.
''' </summary>
Module modFEUSB

#Region "defines"
    ' init method enumeration 
    Public Const FEUSB_THREAD_ID = 1
    Public Const FEUSB_WND_HWND = 2
    Public Const FEUSB_CALLBACK = 3

    ' event enumeration
    Public Const FEUSB_DEV_CONNECT_EVENT = 1
    Public Const FEUSB_DEV_DISCONNECT_EVENT = 2

    ' scan option flag
    Public Const FEUSB_SCAN_FIRST = 1
    Public Const FEUSB_SCAN_NEXT = 2
    Public Const FEUSB_SCAN_NEW = 3
    Public Const FEUSB_SCAN_ALL = 15
    ''' <summary>
    ''' These two flags sit in high bits, &amp;H10000 and &amp;H20000, so they can be Or'ed onto a
    ''' scan mode without overlapping any value up to 15.
    ''' </summary>
    Public Const FEUSB_SCAN_SEARCH = &H10000
    Public Const FEUSB_SCAN_PACK = &H20000

    ' FEUSB_SCAN_SEARCH 参数选择
    Public Const FEUSB_SEARCH_FAMILY = 1
    Public Const FEUSB_SEARCH_PRODUCT = 2
    Public Const FEUSB_SEARCH_DEVICEID = 4

    ' data direction constants
    Public Const FEUSB_DIR_IN = 1
    Public Const FEUSB_DIR_OUT = 2

    ' interface names = constants
    Public Const FEUSB_INTERFACE_OBID_RCI = "OBID-RCI"
    Public Const FEUSB_INTERFACE_OBID_RCI_V2 = "OBID-RCI2"

#End Region


    ''' <summary>
    ''' Stays 0 until ScanAndOpen gets a positive handle, and every helper below passes it to the
    ''' driver.
    ''' </summary>
    Public iDevHnd As Integer
    Public Structure FEUSB_EVENT_INIT
        Dim uiUse As Integer
        Dim uiMsg As Integer
        Dim uiFlag As Integer
        Dim Method As Integer
    End Structure

    Public Declare Sub FEUSB_GetDLLVersion Lib "FEUSB.DLL" (ByVal cVersion() As Byte)
    Public Declare Function FEUSB_GetErrorText Lib "FEUSB.DLL" (ByVal iError As Integer, ByRef cText As String) As Integer
    Public Declare Function FEUSB_GetLastError Lib "FEUSB.DLL" (ByVal iDevHnd As Integer, ByVal iErrorCode As Integer, ByRef cErrorText As String) As Integer

    Public Declare Function FEUSB_Scan Lib "FEUSB.DLL" (ByVal iScanOpt As Integer, ByVal SearchOpt() As Byte) As Integer
    Public Declare Function FEUSB_ScanAndOpen Lib "FEUSB.DLL" (ByVal iScanOpt As Integer, ByVal SearchOpt() As Byte) As Integer
    Public Declare Function FEUSB_GetScanListPara Lib "FEUSB.DLL" (ByVal iIndex As Integer, ByRef cPara As String, ByRef cValue As String) As Integer
    Public Declare Function FEUSB_GetScanListSize Lib "FEUSB.DLL" () As Integer
    Public Declare Sub FEUSB_ClearScanList Lib "FEUSB.DLL" ()
    Public Declare Function FEUSB_AddEventHandler Lib "FEUSB.DLL" (ByVal iPortHnd As Integer, ByVal pInit As FEUSB_EVENT_INIT) As Integer
    Public Declare Function FEUSB_DelEventHandler Lib "FEUSB.DLL" (ByVal iPortHnd As Integer, ByVal pInit As FEUSB_EVENT_INIT) As Integer

    Public Declare Function FEUSB_OpenDevice Lib "FEUSB.DLL" (ByVal dwDeviceID As Integer) As Integer
    Public Declare Function FEUSB_CloseDevice Lib "FEUSB.DLL" (ByVal iDevHnd As Integer) As Integer
    Public Declare Function FEUSB_IsDevicePresent Lib "FEUSB.DLL" (ByVal iDevHnd As Integer) As Integer
    Public Declare Function FEUSB_GetDeviceList Lib "FEUSB.DLL" (ByVal iNext As Integer) As Integer
    Public Declare Function FEUSB_GetDeviceHnd Lib "FEUSB.DLL" (ByVal dwDeviceID As Integer) As Integer
    Public Declare Function FEUSB_GetDevicePara Lib "FEUSB.DLL" (ByVal iDeviceHnd As Integer, ByRef cParaID As String, ByRef cValue As String) As Integer
    Public Declare Function FEUSB_SetDevicePara Lib "FEUSB.DLL" (ByVal iDeviceHnd As Integer, ByVal cParaID As String, ByVal cValue As String) As Integer

    ''' <summary>
    ''' Unlike Transmit and Receive, this passes strings ByRef instead of byte arrays, and none of
    ''' the helpers here call it.
    ''' </summary>
    Public Declare Function FEUSB_Transceive Lib "FEUSB.DLL" (ByVal iDevHnd As Integer, ByRef cInterface As String, ByVal iDir As Integer, ByRef cSendData As String, ByVal iSendLen As Integer, ByRef cRecData As String, ByVal iRecLen As Integer) As Integer
    Public Declare Function FEUSB_Transmit Lib "FEUSB.DLL" (ByVal iDevHnd As Integer, ByVal cInterface As String, ByVal cSendData() As Byte, ByVal iSendLen As Integer) As Integer
    Public Declare Function FEUSB_Receive Lib "FEUSB.DLL" (ByVal iDevHnd As Integer, ByVal cInterface As String, ByVal cRecData() As Byte, ByVal iRecLen As Integer) As Integer


    Public Function GetVer() As String
        ' Dim r(256) makes 257 bytes, and all of them are decoded, so the returned string is
        ' always 257 characters long.
        Dim r(256) As Byte
        FEUSB_GetDLLVersion(r)
        Return System.Text.Encoding.ASCII.GetString(r)
    End Function

    Public Function Scan() As Integer
        ' Only a one-element array is passed, because no FEUSB_SCAN_SEARCH flag is set. The
        ' driver's result is returned unchanged, and iDevHnd is not touched.
        Dim Mode As Integer = FEUSB_SCAN_ALL
        Dim para(0) As Byte
        Return FEUSB_Scan(Mode, para)
    End Function

    Public Function ScanAndOpen() As Integer
        Dim Mode As Integer = FEUSB_SCAN_FIRST
        Dim para(0) As Byte
        Dim hnd As Integer
        Try
            hnd = FEUSB_ScanAndOpen(Mode, para)
        Catch ex As DllNotFoundException
            ' Without the reader's driver there is no reader: the same failure as none found.
            hnd = -1
        End Try
        ' A result of 0 or below leaves the earlier iDevHnd in place, so the caller must check the
        ' returned value.
        If hnd > 0 Then
            iDevHnd = hnd
        End If
        Return hnd
    End Function

    Public Function GetDeviceList() As Integer

    End Function

    Public Function Transmit(cmd As String) As Integer
        ' The length is counted in characters of cmd, and each character goes as one byte, its Asc
        ' code.
        Try
            ' For example, "AB" is sent as the bytes 65 and 66 with a length of 2. If the driver
            ' is missing, the result is -1, the same as a failure.
            Return FEUSB_Transmit(iDevHnd, FEUSB_INTERFACE_OBID_RCI_V2, cmd.Select(Function(c) CByte(Asc(c))).ToArray(), Len(cmd))
        Catch ex As DllNotFoundException
            Return -1
        End Try
    End Function

    Public Function Receive() As String
        ' Preallocated to 2000 bytes because the driver fills a fixed-length buffer; a reply
        ' longer than that cannot fit. Each byte comes back as one character, Chr of it.
        Dim b(1999) As Byte
        Dim s As String
        Dim n As Integer = -1
        Try
            ' n is the number of bytes received. A negative n, or a missing driver that leaves n
            ' at -1, gives an empty string.
            n = FEUSB_Receive(iDevHnd, FEUSB_INTERFACE_OBID_RCI_V2, b, b.Length)
        Catch ex As DllNotFoundException
        End Try
        If n < 0 Then
            s = ""
        Else
            ' Only the first n bytes become characters. For example, n = 3 with bytes 79, 75, 13
            ' gives "OK" followed by a carriage return.
            s = String.Concat(b.Take(n).Select(Function(x) Chr(x)))
            n = n + 1 ' skip terminator
        End If
        Return s
    End Function

    Public Sub Reset()
        Try
            ' iDevHnd keeps its value after the close, so ScanAndOpen must run again to get a
            ' usable handle.
            FEUSB_CloseDevice(iDevHnd)
        Catch ex As DllNotFoundException
        End Try
    End Sub
    Public Sub SetTimeout(n As Integer)
        ' The timeout is sent as decimal text under the parameter name "TIMEOUT", for example 500
        ' becomes "500". The driver's return value is ignored.
        Dim ss = n.ToString
        Try
            FEUSB_SetDevicePara(iDevHnd, "TIMEOUT", ss)
        Catch ex As DllNotFoundException
        End Try
    End Sub

End Module
