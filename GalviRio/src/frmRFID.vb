' Drives an RFID reader and shows its results on a form. Each command is a byte string that Send
' frames with a length prefix and a CRC16 trailer before Transmit, and Receive returns the reply.
' The single-tag commands run on the caller's thread, while GetInventory hands its exchange to a
' worker thread. The worker and the UI share Status, DataReady, InventoryData and TextLog.
' Timer1_Tick polls them, flushes the log under LogLock, and parses finished inventories into UID,
' DSFid and the list view. Tag commands address the tag picked in the list view by its raw UID.
Imports System.Runtime.InteropServices.Marshal
Imports System.IntPtr
Imports System.Threading
Imports System
Imports System.TimeSpan
Public Class frmRFID
    ''' <summary>
    ''' Idle is an alias of Done, so both have the value 3 and compare equal.
    ''' </summary>
    Public Enum Stati
        Ready = 0
        Busy = 1
        Failed = 2
        Done = 3
        Idle = Done
    End Enum
    ''' <summary>
    ''' Both the worker thread and the UI thread read and write this without a lock. Busy is the
    ''' only guard against overlapping reader exchanges, and every public command returns -1 while
    ''' it is set.
    ''' </summary>
    Public Status As Stati = Stati.Ready
    Public isRFon As Boolean
    Private StartTime As Date
    Private EndTime As Date
    Private TS As TimeSpan
    ''' <summary>
    ''' The inventory worker sets this once InventoryData holds a reply. Timer1_Tick clears it
    ''' before parsing, so each reply is parsed once.
    ''' </summary>
    Private DataReady As Boolean = False
    Private InventoryData As String = ""
    Public TextLog As String
    ''' <summary>
    ''' Guards TextLog, which HEXdisplay and the worker append to while Timer1_Tick drains it.
    ''' </summary>
    Private ReadOnly LogLock As New Object()
    ''' <summary>
    ''' Starts True, so the first GetInventory calls Reset and ScanAndOpen before sending anything.
    ''' </summary>
    Private FailedLastTime As Boolean = True
    Public LastInventory As String
    Public Changes As Boolean = True
    Public DataIsParsed As Boolean = False
    ''' <summary>
    ''' Caps the tags kept per inventory. It is also the record step for flag 7 and the ItemID write
    ''' length.
    ''' </summary>
    Private Const RFmaxcnt As Integer = 20
    ''' <summary>
    ''' Sized RFmaxcnt + 2, giving indices 0 to 21. Parse_Inventory fills slots 1 to Count and
    ''' leaves slot 0 unused.
    ''' </summary>
    Public UID(RFmaxcnt + 1) As String
    Public DSFid(RFmaxcnt + 1) As Integer
    Public Count As Integer = 0

    Public Sub Start(Optional ByVal Show_me As Boolean = False)
        If Show_me Then
            Me.Show()
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 as soon as the request is started, not when data arrives; the reply shows up later
    ''' through DataReady and Timer1_Tick. A return of -1 means the reader was busy or reopening
    ''' failed.
    ''' </summary>
    Public Function GetInventory() As Integer
        If Status = Stati.Busy Then
            Return -1
        End If

        StartTime = Now()

        ' Reopens after either kind of earlier failure. FailedLastTime covers a failed open, and
        ' Status Failed covers a short worker reply, which does not set FailedLastTime.
        If FailedLastTime Or Status = Stati.Failed Then
            Reset()
            If ScanAndOpen() < 0 Then
                Status = Stati.Failed
                FailedLastTime = True
                Return -1
            End If
        End If

        ' Set before the thread starts, so a second call made in the meantime sees Busy and
        ' returns -1.
        Status = Stati.Busy
        DataIsParsed = False

        SetTimeout(1000)

        Dim NewThread As Thread = New Thread(New ThreadStart(AddressOf _RequestInventory))
        NewThread.Start()

        Return 0
    End Function
    ''' <summary>
    ''' Runs on the worker thread. A reply of at least three bytes is stored and timed from
    ''' StartTime; a shorter one only marks Failed and leaves DataReady false.
    ''' </summary>
    Private Sub _RequestInventory()
        Dim cmd As String = Chr(&HFF) & Chr(&HB0) & Chr(1) & Chr(0)
        Send(cmd)
        Dim ans As String = Receive()
        If Len(ans) < 3 Then
            Status = Stati.Failed
            Exit Sub
        Else
            InventoryData = ans
            HEXdisplay(ans)
            EndTime = Now()
            ' Elapsed time from GetInventory to the reply; for example, 42,000,000 ticks is logged
            ' as 4200 ms.
            TS = New System.TimeSpan(EndTime.Ticks - StartTime.Ticks)
            SyncLock LogLock
                TextLog &= "(" & TS.TotalMilliseconds.ToString & " ms)" 'log task time in log
            End SyncLock
            Status = Stati.Ready
            FailedLastTime = False
            DataReady = True
        End If
    End Sub
    Private Sub _RFoff()

        Dim cmd As String = ""
        cmd = Chr(&HFF) & "j" & Chr(0)

        Send(cmd)
        Dim ans As String = Receive()

        If Len(ans) < 3 Then
            Status = Stati.Failed
            Exit Sub
        Else
            HEXdisplay(ans)
        End If
    End Sub
    ''' <summary>
    ''' Runs on the caller's thread. Unlike GetInventory, it calls ScanAndOpen every time and leaves
    ''' Status Ready whatever the reply.
    ''' </summary>
    Public Function RFoff() As Integer
        If Status = Stati.Busy Then
            Return -1
        End If
        If ScanAndOpen() < 0 Then
            Return -1
        End If

        Status = Stati.Busy
        Dim cmd As String = Chr(&HFF) & "j" & Chr(0)

        Send(cmd)
        Dim ans As String = Receive()
        HEXdisplay(ans)
        Status = Stati.Ready
        Return 0
    End Function
    ''' <summary>
    ''' Returns the reply byte at position 14 as a number inside the String return type. "-1" means
    ''' busy, a failed open, or a reply shorter than 17 bytes.
    ''' </summary>
    Public Function GetAFI(ByVal UID As String) As String
        If Status = Stati.Busy Then
            Return -1
        End If
        If ScanAndOpen() < 0 Then
            Return -1
        End If

        Status = Stati.Busy
        ' The UID is appended as raw characters, the 8-character Tag value from the list view, not
        ' its hex text.
        Dim cmd As String = Chr(&HFF) & Chr(&HB0) & Chr(&H2B) & Chr(&H1) & UID
        Send(cmd)
        Dim ans As String = Receive()
        HEXdisplay(ans)
        Status = Stati.Ready
        If Len(ans) < 17 Then
            Status = Stati.Failed
            Return -1
        End If
        Status = Stati.Ready

        Return Asc(Mid(ans, 14, 1))
    End Function

    ''' <summary>
    ''' Returns 0 when the reply is at least five bytes long and its fourth byte is zero. A nonzero
    ''' fourth byte also sets Failed, while a short reply only returns -1.
    ''' </summary>
    Public Function WriteAFI(ByVal UID As String, ByVal AFI As Byte) As Integer
        If Status = Stati.Busy Then
            Return -1
        End If
        If ScanAndOpen() < 0 Then
            Return -1
        End If

        Status = Stati.Busy
        Dim cmd As String = Chr(&HFF) & Chr(&HB0) & Chr(&H27) & Chr(&H1) & UID & Chr(AFI)
        Send(cmd)
        Dim ans As String = Receive()
        HEXdisplay(ans)
        Status = Stati.Ready
        If Len(ans) < 5 Then
            Return -1
        End If
        If Asc(Mid(ans, 4, 1)) = 0 Then
            Return 0
        End If
        Status = Stati.Failed
        Return -1

    End Function

    ''' <summary>
    ''' Reads 20 bytes as five 4-byte groups. The reply has one extra byte before each group, so the
    ''' groups start at 8, 13, 18, 23 and 28, and the last ends at 31, hence the 32-byte minimum.
    ''' </summary>
    Public Function GetItemID(ByVal UID As String) As String
        If Status = Stati.Busy Then
            Return -1
        End If
        If ScanAndOpen() < 0 Then
            Return -1
        End If

        Status = Stati.Busy
        Dim cmd As String = Chr(&HFF) & Chr(&HB0) & Chr(&H23) & Chr(&H1) & UID & Chr(0) & Chr(&H5)  'starting
        Send(cmd)
        Dim ans As String = Receive()
        HEXdisplay(ans)
        Status = Stati.Ready
        If Len(ans) < 32 Then
            Return "[err]"
        End If

        Dim datx As String = Mid(ans, 8, 4) & Mid(ans, 13, 4) & Mid(ans, 18, 4) & Mid(ans, 23, 4) & Mid(ans, 28, 4)

        ' The text ends at the first NUL: "AB" & Chr(0) & ... gives p = 3 and returns "AB". With
        ' no NUL, all 20 characters are returned.
        Dim p As Integer = InStr(datx, Chr(0))
        If p Then
            datx = Mid(datx, 1, p - 1)
        End If

        Status = Stati.Ready
        Return datx
    End Function

    ''' <summary>
    ''' Uses the same layout as GetItemID but with eight groups, 32 bytes in all. The last group
    ''' ends at 46, so 47 bytes are required, and NULs are kept.
    ''' </summary>
    Public Function GetMemory(ByVal UID As String) As String
        If Status = Stati.Busy Then
            Return -1
        End If
        If ScanAndOpen() < 0 Then
            Return -1
        End If

        Status = Stati.Busy
        Dim cmd As String = Chr(&HFF) & Chr(&HB0) & Chr(&H23) & Chr(&H1) & UID & Chr(0) & Chr(&H8)  'starting
        Send(cmd)
        Dim ans As String = Receive()
        HEXdisplay(ans)
        Status = Stati.Ready
        If Len(ans) < 47 Then
            Return "[err]"
        End If

        Dim datx As String = Mid(ans, 8, 4) & Mid(ans, 13, 4) & Mid(ans, 18, 4) & Mid(ans, 23, 4) & Mid(ans, 28, 4) & Mid(ans, 33, 4) & Mid(ans, 38, 4) & Mid(ans, 43, 4)
        Status = Stati.Ready
        Return datx
    End Function


    ''' <summary>
    ''' writes 20 bytes to the tag with the given UID. Data is padded or trimmed as needed. EOF/EOL are considered as part of data
    ''' </summary>
    Public Function WriteItemID(ByVal UID As String, ByVal data As String) As Integer
        If Status = Stati.Busy Then
            Return -1
        End If
        If ScanAndOpen() < 0 Then
            Return -1
        End If

        Status = Stati.Busy
        Dim cmd As String = Chr(&HFF) & Chr(&HB0) & Chr(&H24) & Chr(&H1) & UID
        cmd = cmd & Chr(0)
        cmd = cmd & Chr(5)
        cmd = cmd & Chr(4)

        ' Pads with RFmaxcnt NULs, then cuts to RFmaxcnt. For example, "ABC" becomes "ABC" plus 17
        ' NULs, and a 25-character value keeps its first 20.
        Dim trimmer As String = ""
        For i = 1 To RFmaxcnt
            trimmer = trimmer & Chr(0)
        Next
        cmd = cmd & Mid(data & trimmer, 1, RFmaxcnt)

        Send(cmd)
        Dim ans As String = Receive()
        HEXdisplay(ans)
        Status = Stati.Ready
        ' Same reply check as WriteAFI: a zero fourth byte means success.
        If Len(ans) < 5 Then
            Return -1
        End If
        If Asc(Mid(ans, 4, 1)) = 0 Then
            Status = Stati.Ready
            Return 0
        Else
            Status = Stati.Failed
            Return -1
        End If
    End Function


    ''' <summary>
    ''' writes 36 bytes to the tag with the given UID:
    ''' part1 (20 bytes)
    ''' part2 (16 bytes)
    ''' Data is padded or trimmed as needed.
    ''' </summary>
    Public Function Write36BytesToMemory(ByVal UID As String, ByVal data As String) As Integer
        If Status = Stati.Busy Then
            Return -1
        End If
        If ScanAndOpen() < 0 Then
            Return -1
        End If

        Status = Stati.Busy
        Dim cmd As String = Chr(&HFF) & Chr(&HB0) & Chr(&H24) & Chr(&H1) & UID
        cmd = cmd & Chr(0)
        cmd = cmd & Chr(9)
        cmd = cmd & Chr(4)

        ' Same padding as WriteItemID but to 36 bytes; a 40-character input keeps its first 36.
        Dim trimmer As String = ""
        For i = 1 To 36
            trimmer = trimmer & Chr(0)
        Next
        cmd = cmd & Mid(data & trimmer, 1, 36)

        Send(cmd)
        Dim ans As String = Receive()
        HEXdisplay(ans)
        Status = Stati.Ready
        If Len(ans) < 5 Then
            Return -1
        End If
        If Asc(Mid(ans, 4, 1)) = 0 Then
            Status = Stati.Ready
            Return 0
        Else
            Status = Stati.Failed
            Return -1
        End If
    End Function


    ''' <summary>
    ''' The prefix byte counts itself, the payload and the two CRC bytes. A four-byte payload
    ''' therefore gets prefix 7 and makes a seven-byte frame, and the CRC covers prefix and payload.
    ''' </summary>
    Public Sub Send(ByVal a As String)
        a = Chr(Len(a) + 3) & a
        a &= CRC16(a)
        HEXdisplay(a)
        Transmit(a)
    End Sub

    Private Sub BtnInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInventory.Click
        GetInventory()
    End Sub

    ''' <summary>
    ''' Logs each byte as two uppercase hex digits plus a space. The "00" prefix and the cut to the
    ''' last two digits pad single digits, so Chr(10) gives "0A ".
    ''' </summary>
    Public Function HEXdisplay(ByVal a As String) As String
        Dim thex As String
        Dim tchr As String
        Dim tasc As Integer
        Dim Res As String = ""

        If a = "" Then
            Return ""
        End If

        For i = 1 To Len(a)
            tchr = Mid(a, i, 1)
            tasc = Asc(tchr)
            thex = "00" & Hex(tasc)
            thex = thex.Substring(Len(thex) - 2)
            Res &= thex & " "

        Next

        SyncLock LogLock
            TextLog &= Res & vbCrLf
        End SyncLock
        Return Res
    End Function

    ''' <summary>
    ''' Reflected CRC-16 with initial value &amp;HFFFF, constant &amp;H8408 and no final inversion.
    ''' The result is returned low byte first as two characters, which is the order Send appends.
    ''' </summary>
    Public Function CRC16(ByVal strDatat As String) As String
        Dim wCRCTemp As UShort = &HFFFF
        Dim dataLen As Int32 = Len(strDatat)
        Dim i As Int32 = 1
        Dim j As Int32
        For i = 1 To dataLen
            Dim m As Byte
            m = Asc(Mid(strDatat, i, 1))
            wCRCTemp = wCRCTemp Xor m
            For j = 0 To 7
                If ((wCRCTemp And &H1) = 1) Then
                    wCRCTemp = (wCRCTemp >> 1) Xor &H8408
                Else
                    wCRCTemp = wCRCTemp >> 1
                End If
            Next
        Next
        Dim rHi As Byte = (wCRCTemp >> 8)
        Dim rLo As Byte = wCRCTemp And &HFF
        Return Chr(rLo) & Chr(rHi)
    End Function
    Private Sub BtnRFoff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRFoff.Click
        RFoff()
    End Sub
    ''' <summary>
    ''' Counts timer ticks; after 600 ticks the log box is cleared and counting restarts.
    ''' </summary>
    Dim tickCount As Double
    ''' <summary>
    ''' Runs on the UI thread, where the worker's results become visible. The log is swapped out
    ''' under the lock so the text box is updated without holding it. A ready inventory is parsed
    ''' here because Parse_Inventory touches controls.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        tickCount += 1
        lblTmr.Text = tickCount


        If tickCount > 600 Then
            tickCount = 0
            txtLog.Clear()
        End If
        lblTmr.Refresh()
        Dim pendingLog As String
        SyncLock LogLock
            pendingLog = TextLog
            TextLog = ""
        End SyncLock
        If pendingLog <> "" Then
            txtLog.AppendText(pendingLog)
        End If

        ' Done, and so Idle, has no case, so after a parse the label keeps its previous text.
        Select Case Status
            Case Stati.Busy
                lblStatus.Text = "Busy"
            Case Stati.Failed
                lblStatus.Text = "Failed"
            Case Stati.Ready
                lblStatus.Text = "Ready"
        End Select
        If DataReady Then
            DataReady = False
            Parse_Inventory(InventoryData)
            Status = Stati.Done
        End If
    End Sub

    Private Sub BtnClearLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearLog.Click
        txtLog.Clear()
    End Sub

    Private Sub BtnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Reset()
    End Sub
    ''' <summary>
    ''' Reads the reply as follows: byte 4 is a status code, byte 5 the tag count, and tag records
    ''' start at byte 6 with a flag byte, a DSFid byte and an 8-byte UID. On Error Resume Next makes
    ''' a failing statement continue at the next one instead of throwing.
    ''' </summary>
    Public Sub Parse_Inventory(ByVal a As String)
        On Error Resume Next

        ' An identical reply skips clearing and refilling the list, so Changes and the arrays stay
        ' as last parsed.
        If LastInventory = a Then 'Good! same inventory.... but do we need repaint??
            DataIsParsed = True
            Exit Sub
        End If
        LastInventory = a
        Changes = True
        lvItems.Items.Clear()
        If Len(a) < 6 Then
            DataIsParsed = True
            Count = 0
            Exit Sub
        End If

        ' Mid without a length returns the rest of the string, so Asc reads only its first
        ' character, byte 4.
        Dim c As Integer = Asc(Mid(a, 4))
        If c Then
            Select Case c
                Case 1 'no tag in range
                    Me.lblCnt.Text = "0"
                    DataIsParsed = True
                    Count = 0
                    Exit Sub
                Case Else

            End Select
        End If

        ' A count byte of 25, for example, is capped to 20.
        Dim tCount As Integer = Asc(Mid(a, 5))
        If tCount > RFmaxcnt Then
            tCount = RFmaxcnt
        End If
        Count = tCount

        Me.lblCnt.Text = tCount

        Dim ind As Integer = 6
        Dim cnt As Integer = 0
        Dim flg As Integer = 0
        For i = 1 To tCount
            ' A record needs 10 bytes from ind. With two flag-0 records, the second starts at 16
            ' and needs Len(a) of at least 25; otherwise Count drops to 1.
            If Len(a) < ind + 9 Then
                tCount = i - 1
                Count = tCount
                Me.lblCnt.Text = tCount
                Exit For
            End If
            flg = Asc(Mid(a, ind))
            Select Case flg
                ' Flags 0, 1, 3 and 6 use a 10-byte record and flag 7 uses RFmaxcnt bytes.
                Case 0, 1, 3 'no data
                    DSFid(i) = Asc(Mid(a, ind + 1))
                    UID(i) = Mid(a, ind + 2, 8)
                    ind += 10
                Case 6
                    DSFid(i) = Asc(Mid(a, ind + 1))
                    UID(i) = Mid(a, ind + 2, 8)
                    ind += 10 'no data
                Case 7
                    DSFid(i) = Asc(Mid(a, ind + 1))
                    UID(i) = Mid(a, ind + 2, 8)
                    ind += RFmaxcnt 'no data
                ' An unknown flag ends parsing and keeps only the records read before it.
                Case Else
                    tCount = i - 1
                    Count = tCount
                    Me.lblCnt.Text = tCount
                    Exit For

            End Select
        Next


        DataIsParsed = True

        ' Each row stores the raw UID in Tag, which later serves as the command address, and shows
        ' the UID in hex beside its DSFid.
        For i = 1 To tCount
            Dim Itm As New ListViewItem
            Itm.Tag = UID(i)
            Itm.Text = ToHex(UID(i), "")
            Itm.SubItems.Add(DSFid(i).ToString)
            lvItems.Items.Add(Itm)
        Next

    End Sub
    ''' <summary>
    ''' Works like HEXdisplay without logging, and sep goes only between bytes: "AB" with "-" gives
    ''' "41-42".
    ''' </summary>
    Public Function ToHex(ByVal a As String, ByVal sep As String) As String
        Dim thex As String
        Dim tchr As String
        Dim tasc As Integer
        Dim Res As String = ""

        For i = 1 To Len(a)
            tchr = Mid(a, i, 1)
            tasc = Asc(tchr)
            thex = "00" & Hex(tasc)
            thex = thex.Substring(Len(thex) - 2)
            Res &= thex
            If i = Len(a) Then
                Exit For
            End If
            Res &= sep
        Next
        Return Res
    End Function
    Private Sub lvItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvItems.SelectedIndexChanged
        Dim itm As ListViewItem
        If lvItems.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        itm = lvItems.SelectedItems(0)
        txtSelectedTag.Text = itm.Text
        ' The raw UID that the AFI and memory buttons send; it stays Nothing until a row is
        ' selected.
        SelTag = itm.Tag
    End Sub
    Private SelTag As String
    Private Sub BtnSysInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSysInfo.Click

        Dim afiText As String
        Try
            ' The String result is converted to Integer here, so a failed read yields -1; any
            ' exception during conversion shows "Err".
            Dim AFI As Integer = GetAFI(SelTag)
            afiText = AFI.ToString & " (" & ToHex(Chr(AFI), "") & " Hex)"
            txtAFI.Text = afiText
        Catch ex As Exception
            txtAFI.Text = "Err"
        End Try
    End Sub

    Private Sub BtnWriteAFI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteAFI.Click
        Try
            ' Val parses the leading number, and converting it to Byte throws for values outside 0
            ' to 255, such as 300; the Catch below shows the message.
            Dim AFI As Byte = Val(txtWriteAFI.Text)
            If WriteAFI(SelTag, AFI) < 0 Then
                MsgBox("Unable to Write AFI")
            End If
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

    Private Sub BtnReadMem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadMem.Click
        Dim str As String = GetItemID(SelTag)
        txtMemRead.Text = str
    End Sub

    Private Sub BtnWriteMem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteMem.Click
        Dim str As String = txtWriteMem.Text
        ' The text is padded with NULs or cut to 36 bytes by Write36BytesToMemory.
        Write36BytesToMemory(SelTag, str)
    End Sub
End Class
