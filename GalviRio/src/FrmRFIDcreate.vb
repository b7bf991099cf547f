''' <summary>
''' Runs a timer-driven state machine that takes a scanned barcode, builds an RFID tag memory image
''' from it and writes that image to each tag the reader finds. Each tick of tmrResponse advances
''' MyState one step: read barcode, show the tag image, request an inventory, wait for it, list the
''' found UIDs, then write tag after tag until none is left and return to the barcode step. The
''' search helpers record their hit in the shared ItemNoNeeded and UIDneeded fields, and the next
''' state reads them, so a search must run before its matching read or write. Keystrokes are
''' buffered in Entry and sent to frmNet as a barcode on Enter or on btnSend. The remaining routines
''' build SIP requests and update list rows. Closing the form or pressing Done hands control to
''' frmCard.
''' </summary>
Public Class frmRFIDcreate
    ''' <summary>
    ''' Keyboard buffer built by the KeyDown handler and cleared after it is sent as a barcode.
    ''' </summary>
    Private Entry As String = ""
    Private VideoPlayAgain As Boolean = False
    Private NormalTextColor As Color

    ''' <summary>
    ''' Row loops run from 0 to Min(Count - 1, maxRows), so they touch at most 16 rows; on an empty
    ''' list the bound is -1 and the loop does nothing.
    ''' </summary>
    Private Const maxRows As Integer = 15

    Private MyState As States = States.R00_Inactive
    Private NewItemAdded As Boolean = False
    Private flagRFoff As Boolean = False
    Private PatronTimeElapsed As Double = 0
    Private ErrMsgTime As Double = 0
    Private ErrorFlag As Boolean
    Private TimeStarted As Date = Now
    Private CurrentItemID As String = ""
    Private BarDirection As Opt.Options.BarcodeDirectionTypes

    Private Tag1 As RFIDtag

    ''' <summary>
    ''' R00_Inactive has no case in the timer, so the machine stays idle there until Start sets
    ''' R02a_GetBarcode.
    ''' </summary>
    Public Enum States
        R00_Inactive
        R01_RFoff

        R02a_GetBarcode
        R02b_ShowLabel

        R03_RFIDrequestinventory
        R04_RFIDwaitinginventory
        R05_DisplayUIDs

        R05a_RFIDWriteMem
        R05b_RFIDWriteMemResponse

        R06_GetItemID
        R07_GetAFI

        R08_RestUp

        R09_DisplayItemID
        R10_DisplayError
    End Enum

    Public Enum Errors
        None
        RFIDtimeout
        InvalidItem
        InvalidClass
        MaxItemsExceeded
        UpsideDown
        General
    End Enum

    Public Enum LvColumns
        Barcode
        ItemType
        Title
        Status
    End Enum


    Private Sub TmrResponse_Tick(sender As Object, e As EventArgs) Handles tmrResponse.Tick
        Static Busy As Boolean = False

        ' Nothing reads Busy, so a tick does not check for or skip an earlier tick.
        Busy = True

        Select Case MyState
            Case States.R01_RFoff
                ' The RF-off command is sent on every tick until the reader is no longer Busy, and
                ' only then does the machine go idle.
                If frmRFID.Status <> frmRFID.Stati.Busy Then MyState = States.R00_Inactive
                If Not StandAlone Then frmRFID.RFoff()

            ' ------  Get Item Barcode  -----
            Case States.R02a_GetBarcode
                BlinkLabel = lblScanBarcode
                BlinkStart()
                Dim s As String = frmNet.BarCodeRead
                ' An empty read leaves the state unchanged, so this case polls on every tick until
                ' a barcode arrives.
                If s = "" Then Exit Select
                ' A read such as "12345,F" has ",F" at position 6, so Mid keeps the first 5
                ' characters "12345" and the direction is Forward; ",R" is handled the same way.
                If InStr(s, ",F") Then
                    BarDirection = Opt.Options.BarcodeDirectionTypes.Forward
                    s = Mid(s, 1, InStr(s, ",F") - 1)
                ElseIf InStr(s, ",R") Then
                    BarDirection = Opt.Options.BarcodeDirectionTypes.Reverse
                    s = Mid(s, 1, InStr(s, ",R") - 1)
                Else
                    BarDirection = Opt.Options.BarcodeDirectionTypes.Unknown
                End If
                ' Codes shorter than 4 characters are dropped and the state stays put. The
                ' direction is still updated from them.
                If Len(s) < 4 Then Exit Select

                CurrentItemID = s
                txtIdentifier.Text = s

                BlinkStop()

                ' The list is cleared for each new barcode, so the UIDs found next all get the new
                ' item's memory.
                lvItems.Items.Clear()
                MyState = States.R02b_ShowLabel

            Case States.R02b_ShowLabel
                ' A fresh tag model per barcode, so fields from the last item never carry over
                ' into the next write.
                Tag1 = New RFIDtag
                Tag1.PrimaryItemID = CurrentItemID
                DetailFirstItem()
                MyState = States.R03_RFIDrequestinventory

            ' -----  Wait for RFID reader to find tags
            Case States.R03_RFIDrequestinventory
                lblFailed.Visible = False
                BlinkLabel = LabelStep2
                BlinkStart()
                frmRFID.GetInventory()
                MyState = States.R04_RFIDwaitinginventory

            Case States.R04_RFIDwaitinginventory
                ' If the reader reports Failed, the machine returns to barcode entry and shows
                ' lblFailed. If it reports Idle with no tags, it asks for a new inventory. While
                ' it is Busy, it waits.
                If frmRFID.Status = frmRFID.Stati.Failed Then
                    BlinkStop()
                    lblFailed.Visible = True
                    MyState = States.R02a_GetBarcode
                End If
                If frmRFID.Status = frmRFID.Stati.Idle Then
                    If frmRFID.Count > 0 Then
                        BlinkStop()
                        MyState = States.R05_DisplayUIDs
                    Else
                        MyState = States.R03_RFIDrequestinventory
                    End If
                End If

            Case States.R05_DisplayUIDs
                GrpProgramming.Visible = True
                BlinkLabel = lblStep3
                BlinkStart()
                Display_UIDs()
                MyState = States.R05a_RFIDWriteMem

            Case States.R05a_RFIDWriteMem
                If AnyNeedsProgramming() Then
                    ' AnyNeedsProgramming has just set UIDneeded to the first unprogrammed row, so
                    ' each pass writes one tag.
                    frmRFID.Write36BytesToMemory(UIDneeded, Tag1.Memory)
                    MyState = States.R05b_RFIDWriteMemResponse
                Else
                    BlinkStop()
                    MyState = States.R08_RestUp
                End If

            Case States.R05b_RFIDWriteMemResponse
                If frmRFID.Status = frmRFID.Stati.Busy Then Exit Select
                ' Programmed is set even when the write failed, so AnyNeedsProgramming moves on to
                ' the next row instead of retrying the same tag forever. The outcome is shown only
                ' in the row text.
                DirectCast(lvItems.Items(ItemNoNeeded).Tag, RFIDtag).Programmed = True
                If frmRFID.Status <> frmRFID.Stati.Failed Then
                    lvItems.Items(ItemNoNeeded).SubItems(1).Text = "Programmed"
                Else
                    lvItems.Items(ItemNoNeeded).SubItems(1).Text = "Failed"
                End If
                MyState = States.R05a_RFIDWriteMem

            Case States.R06_GetItemID
                ' ItemNeeded returns the lowest row whose column 1 is empty. Writing "[none]" for
                ' an empty ID fills that column, so the loop ends once every row has text.
                If ItemNeeded() = False Then
                    MyState = States.R07_GetAFI
                Else
                    Dim s As String = frmRFID.GetItemID(UIDneeded)
                    If s = "" Then s = "[none]"
                    lvItems.Items(ItemNoNeeded).SubItems(1).Text = s
                    MyState = States.R06_GetItemID
                End If

            ' set AFI
            Case States.R07_GetAFI
                If AFINeeded() = False Then
                    MyState = States.R08_RestUp
                Else
                    Dim s As String = frmRFID.GetAFI(UIDneeded)
                    ' "[err]" rows can be put back into the queue with SetErrorsToTryAgain, which
                    ' clears them to empty.
                    If s = "-1" Then s = "[err]"
                    lvItems.Items(ItemNoNeeded).SubItems(3).Text = s
                    MyState = States.R07_GetAFI
                End If

            Case States.R08_RestUp

                If Not StandAlone Then
                    frmRFID.RFoff()
                End If
                ' Blocks the UI thread for 100 ms before the next barcode is taken.
                Threading.Thread.Sleep(100)
                MyState = States.R02a_GetBarcode

        End Select

        Busy = False

        If ErrorFlag Then
            ' ErrMsgTime adds up timer intervals, so with a 100 ms interval the error is cleared
            ' after 21 ticks with ErrorFlag set.
            ErrMsgTime += tmrResponse.Interval
            If ErrMsgTime > 2000 Then
                DisplayError(frmRFIDcreate.Errors.None)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Country and owner are copied from options before ModelToMem, so the memory image includes
    ''' them.
    ''' </summary>
    Public Sub DetailFirstItem()

        Tag1.CountryOfLibrary = Opt.Options.RFID_country
        Tag1.OwnerLibrary = Opt.Options.RFID_LibraryName
        With Tag1
            .ModelToMem()
            ' Shows the first 32 characters of Memory as hex in two lines of four 4-character
            ' groups, with two spaces between groups.
            Dim s As String = ToHex(Mid(.Memory, 1, 4), " ") & "  "
            s &= ToHex(Mid(.Memory, 5, 4), " ") & "  "
            s &= ToHex(Mid(.Memory, 9, 4), " ") & "  "
            s &= ToHex(Mid(.Memory, 13, 4), " ") & vbCrLf
            s &= ToHex(Mid(.Memory, 17, 4), " ") & "  "
            s &= ToHex(Mid(.Memory, 21, 4), " ") & "  "
            s &= ToHex(Mid(.Memory, 25, 4), " ") & "  "
            s &= ToHex(Mid(.Memory, 29, 4), " ")
            lblMemory.Text = s

            lblVersion.Text = .Version
            lblTypeOfUsage.Text = .TypeOfUsage
            lblParts.Text = .PartsInItem
            lblPartNo.Text = .PartNumber
            lblPrimaryID.Text = .PrimaryItemID
            lblCRC.Text = .CRCtext

            lblCountry.Text = .CountryOfLibrary
            lblOwner.Text = .OwnerLibrary
        End With
        grpDetail.Visible = True
    End Sub

    Public Sub GotBarcode()
        ' Entries shorter than 3 characters are thrown away rather than kept as a partial barcode.
        If Len(Entry) < 3 Then Entry = ""
    End Sub

    ''' <summary>
    ''' Set by ItemNeeded, AnyNeedsProgramming and AFINeeded, and read by the timer state that
    ''' follows the call; a search that finds nothing leaves the earlier values in place.
    ''' </summary>
    Dim ItemNoNeeded As Integer
    Dim UIDneeded As String

    Public Function ItemNeeded() As Boolean
        ItemNeeded = False
        ' Walks from the last row to the first, so the hit it reports is the lowest row with an
        ' empty column 1.
        For i As Integer = lvItems.Items.Count - 1 To 0 Step -1
            Dim tg As RFIDtag = CType(lvItems.Items.Item(i).Tag, RFIDtag)
            If lvItems.Items.Item(i).SubItems(1).Text = "" Then
                ItemNeeded = True
                ItemNoNeeded = i
                UIDneeded = tg.UID
                Exit For
            End If
        Next i
    End Function

    Public Function AnyNeedsProgramming() As Boolean
        AnyNeedsProgramming = False
        ' Walks from the top down, so tags are written in list order.
        For i As Integer = 0 To lvItems.Items.Count - 1
            Dim tg As RFIDtag = CType(lvItems.Items.Item(i).Tag, RFIDtag)
            If Not tg.Programmed Then
                AnyNeedsProgramming = True
                ItemNoNeeded = i
                UIDneeded = tg.UID
                Exit For
            End If
        Next i
    End Function

    Function AFINeeded() As Boolean
        AFINeeded = False
        ' Same bottom-up search as ItemNeeded, but on column 3.
        For i As Integer = lvItems.Items.Count - 1 To 0 Step -1
            Dim tg As RFIDtag = CType(lvItems.Items.Item(i).Tag, RFIDtag)
            If lvItems.Items.Item(i).SubItems(3).Text = "" Then
                AFINeeded = True
                ItemNoNeeded = i
                UIDneeded = tg.UID
                Exit For
            End If
        Next i
    End Function

    Sub SetErrorsToTryAgain()
        For i As Integer = lvItems.Items.Count - 1 To 0 Step -1
            ' Turning "[err]" back into empty text lets ItemNeeded or AFINeeded select the row
            ' again.
            If lvItems.Items.Item(i).SubItems(1).Text = "[err]" Then lvItems.Items.Item(i).SubItems(1).Text = ""
            If lvItems.Items.Item(i).SubItems(3).Text = "[err]" Then lvItems.Items.Item(i).SubItems(3).Text = ""
        Next
    End Sub

    Public Sub Display_UIDs()
        ' Any run-time error inside this routine is skipped and the next statement runs.
        On Error Resume Next

        Dim tg As RFIDtag
        ' frmRFID.UID is read from 1 to Count, while list rows are indexed from 0.
        For i As Integer = 1 To frmRFID.Count
            Dim t As Boolean = False
            Dim u As String = frmRFID.UID(i)
            For j As Integer = 0 To lvItems.Items.Count - 1
                tg = CType(lvItems.Items.Item(j).Tag, RFIDtag)
                If u = tg.UID Then
                    t = True
                    Exit For
                End If
            Next j
            If Not t Then
                'add a new item
                Dim lvi As New ListViewItem()
                Dim newTag As New RFIDtag
                newTag.UID = u
                lvi.Tag = newTag
                lvi.Text = ToHex(u, "")
                ' Five subitems follow the UID text; column 1 holds the programming state shown by
                ' the write states.
                lvi.SubItems.Add("") 'programmed state
                lvi.SubItems.Add("")
                lvi.SubItems.Add("")
                lvi.SubItems.Add("")
                lvi.SubItems.Add("") 'pieces
                lvItems.Items.Add(lvi)
            End If
        Next

        'remove items not present
        For i As Integer = lvItems.Items.Count - 1 To 0 Step -1
            Dim t As Boolean = True
            tg = CType(lvItems.Items.Item(i).Tag, RFIDtag)
            For j As Integer = 1 To frmRFID.Count
                If tg.UID = frmRFID.UID(j) Then
                    t = False
                    Exit For
                End If
            Next j
            If t Then lvItems.Items(i).Remove()
        Next i
    End Sub

    Public Sub DisplayLineError(ByVal bar As String, ByVal msg As String)
        Dim lvi As ListViewItem = Nothing

        ' Only rows not yet Done are matched, and the first row whose bar equals the barcode gets
        ' the red message in column 3.
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, maxRows)
            If Not CType(lvItems.Items(i).Tag, LviData).Done Then
                If bar = lvItems.Items(i).Tag.bar Then
                    lvi = lvItems.Items(i)
                    Exit For
                End If
            End If
        Next

        If Not lvi Is Nothing Then
            lvi.Tag.GotInfo = True
            lvi.Tag.HasError = True
            lvi.SubItems(3).Text = msg
            lvi.UseItemStyleForSubItems = False
            lvi.SubItems(3).ForeColor = Color.Red
        End If
    End Sub

    Private Sub DisplayError(ByVal et As Errors)
        Static LastError As Errors
        ' A repeat of the last recorded error kind returns at once.
        If LastError = et Then Exit Sub

        LastError = et
    End Sub

    Public Sub RequestItemCheckIn()
        PatronTimeElapsed = 0
        ' When no ILS is configured, an entry starting with "99" is copied into Fake before the
        ' request is built.
        If Mid(Entry, 1, 2) = "99" And Opt.Options.ILS = Opt.Options.ILStypes.None Then
            Fake = Entry
        End If

        ' Command code 09 is the SIP2 checkin request. The field values come from the shared AO,
        ' AA, AB, AC and AD variables.
        Dim s As String = ("09")    'command code
        ' The fixed fields follow the two-digit command code in this order: the no-block flag,
        ' then the transaction date, then the return date. Each field after these is a
        ' two-letter code followed by its value and the delimiter.
        s &= "N"    'no block
        s &= frmNet.SipFixDate(Now)
        s &= frmNet.SipFixDate(Now)
        s &= "AO" & AO & delimiter  'institution
        s &= "AA" & AA & delimiter  'patron id
        s &= "AB" & AB & delimiter  'item id
        s &= "AC" & AC & delimiter  'terminal password
        s &= "AD" & AD & delimiter  'patron password
        frmNet.SIPsend(s, False)
    End Sub

    Public Sub ResensitizeAll(ByVal mt As Integer) 'Resensitize items
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, maxRows)
            'flag all items that are not done
            If lvItems.Items(i).Tag.Done = False Then
                If lvItems.Items(i).Tag.GotInfo = True Then
                    lvItems.Items(i).BackColor = Color.Yellow
                    lvItems.Items(i).ForeColor = Color.Black
                    lvItems.Items(i).UseItemStyleForSubItems = True
                    lvItems.Refresh()
                End If
            End If
        Next


        ' Mode 6 selects SensitizeBottom; every other value selects SensitizeSide.
        If Val(mt) = 6 Then
            SensitizeBottom()
        Else
            SensitizeSide()
        End If

        ' Second pass: the same rows are restored to white and marked Resensitized and Done, so a
        ' later call skips them.
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, maxRows)
            If lvItems.Items(i).Tag.Done = False Then
                If lvItems.Items(i).Tag.GotInfo = True Then
                    lvItems.Items(i).BackColor = Color.White
                    lvItems.Items(i).ForeColor = Color.Black
                    lvItems.Items(i).Tag.Resensitized = True
                    lvItems.Items(i).Tag.Done = True
                    lvItems.Items(i).SubItems(3).Text = "Done"

                End If
            End If
        Next


    End Sub

    Public Sub ListViewTitle(ByVal bar As String)

        Dim lvi As ListViewItem = Nothing

        'find item that isn't done yet
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, maxRows)
            ' Only the first row still without info that matches the barcode is filled; rows
            ' already filled are never overwritten.
            If CType(lvItems.Items(i).Tag, LviData).GotInfo = False Then
                If bar = lvItems.Items(i).Tag.bar Then
                    lvi = lvItems.Items(i)
                    Exit For
                End If
            End If
        Next


        If Not lvi Is Nothing Then
            lvi.Tag.GotInfo = True
            GetResponse("AJ") 'title
            GetResponse("AB")
            Dim sType As String = ""
            ' CK values 0 to 10 select messages 27 to 37 as the type text; any other value leaves
            ' the type empty.
            Select Case Val(GetResponse("CK"))
                Case 0 : sType = Mess(27)
                Case 1 : sType = Mess(28)
                Case 2 : sType = Mess(29)
                Case 3 : sType = Mess(30)
                Case 4 : sType = Mess(31)
                Case 5 : sType = Mess(32)
                Case 6 : sType = Mess(33)
                Case 7 : sType = Mess(34)
                Case 8 : sType = Mess(35)
                Case 9 : sType = Mess(36)
                Case 10 : sType = Mess(37)
            End Select

            lvi.SubItems(1).Text = sType
            lvi.SubItems(2).Text = GetResponse("AJ")
            lvi.SubItems(3).Text = ""
        End If
    End Sub

    Public Sub GotoFormCard()
        frmNet.BarcodeReset()
        BlinkStop()
        ' Setting R01_RFoff makes the timer keep switching RF off until the reader is free, then
        ' go inactive.
        MyState = States.R01_RFoff
        ' Undoes the setting made in Start before control passes to frmCard.
        frmNet.BarcodeDupesOkay = False
        lvItems.Items.Clear()

        Opt.Options.SaveForm(Me)
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
    End Sub

    Private Sub FrmStep1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Focus goes to btnSend, which Load places just past the right edge of the form.
        btnSend.Focus()


        Dim key As Double = e.KeyValue
        Select Case key
            ' Escape ends the whole application, not just this form.
            Case Keys.Escape : End
            Case Keys.Enter : frmNet.InsertBarcode(Entry) : Entry = ""
            Case Keys.Back : If Len(Entry) > 0 Then Entry = Mid(Entry, 1, Len(Entry) - 1) : txtIdentifier.Text = Entry
            Case Keys.ShiftKey, Keys.ControlKey, Keys.Menu ' modifier keys add nothing
            ' Keypad codes are 48 above the digit codes, so NumPad0 (96) becomes Chr(48), which is
            ' "0".
            Case Keys.NumPad0 To Keys.NumPad9 : Entry &= Chr(key - 48) : txtIdentifier.Text = Entry
            Case Else
                'do insert
                Entry &= Chr(key)
                txtIdentifier.Text = Entry
        End Select

        ' Marking the key handled and suppressed keeps it out of focused controls; txtIdentifier
        ' shows only what Entry holds.
        e.Handled = True
        e.SuppressKeyPress = True

    End Sub

    Public Sub Start()

        Opt.Options.GetForm(Me)
        PatronTimeElapsed = 0
        frmNet.BarcodeDupesOkay = True
        ' Polling is turned off and the state set to barcode entry, so the timer starts a new item
        ' cycle.
        FrmRFIDpoll.SetMode(FrmRFIDpoll.Modes.Off)

        txtIdentifier.Text = ""

        MyState = States.R02a_GetBarcode
        ReceiptItemCount = 0
    End Sub

    Private Sub DisplayPrompts()
        lblPrompt.Text = "RFID Inventory"
        lblPrompt.ForeColor = Color.White
        lblScanBarcode.Text = "Place RFID items on the antenna."
        lblScanBarcode.ForeColor = Color.White
    End Sub


    Private Sub FrmItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FlagFullScreen = True Then
            If Opt.Options.DisplayMouse = False Then Cursor.Hide()
            FullScreen(Me)
        End If
        ' Places btnSend just beyond the form's right edge, where it can take focus from the
        ' KeyDown handler without being seen.
        btnSend.Left = Me.Width + 5
    End Sub

    Public Sub RequestItemInfo(ByVal bar As String)
        'requests info, but doesn't do checkin
        If Mid(bar, 1, 2) = "99" And Opt.Options.ILS = Opt.Options.ILStypes.None Then Fake = bar

        PatronTimeElapsed = 0

        ' AB is shared with RequestItemCheckIn, so this also changes the item ID a later checkin
        ' sends.
        AB = bar
        ' Command code 17 is the SIP2 item information request; it only asks for details and does
        ' not check the item in.
        Dim s As String = ("17")    'command code
        s &= frmNet.SipFixDate(Now)
        s &= "AO" & AO & delimiter
        s &= "AB" & AB & delimiter
        s &= "AC" & AC & delimiter
        frmNet.SIPsend(s, False)
    End Sub

    Private Sub BtnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        GotoFormCard()
    End Sub

    Private Sub FrmItems_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        NormalTextColor = Color.White
    End Sub

    Public Sub ListViewBarcode(ByVal bartext As String, ByVal bardir As Integer)
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, maxRows)
            Dim lvi As ListViewItem = lvItems.Items(i)
            ' Dead rows are skipped, so a barcode seen again after its row died gets a new row.
            If lvi.Text = bartext And lvi.Tag.Dead = False Then
                lvi.Tag.scantime = Now
                ' When the direction changes, the row's flags and status are reset, so it is
                ' processed again as a new scan.
                If lvi.Tag.bardir <> bardir Then
                    lvi.Tag.bardir = bardir
                    lvi.Tag.Done = False
                    lvi.Tag.GotInfo = False
                    lvi.Tag.HasError = False
                    lvi.Tag.Firstscan = Now()
                    lvi.SubItems(3).Text = ""
                    NewItemAdded = True
                End If
                ' Mid from position 12 removes the first 11 characters of the timestamp. Str puts
                ' a space before a non-negative direction.
                lvi.SubItems(4).Text = Mid(Now.ToString & " " & Str(bardir), 12)
                Exit Sub
            End If
        Next

        Dim lvi2 As New ListViewItem With {.Tag = New LviData(bartext)}
        lvi2.Tag.bardir = bardir
        lvi2.Text = bartext
        lvi2.SubItems.Add("")
        lvi2.SubItems.Add("")
        lvi2.SubItems.Add("")
        lvi2.SubItems.Add(Mid(Now.ToString & " " & Str(bardir), 12))
        ' New barcodes go in at the top, so the newest scan is row 0.
        lvItems.Items.Insert(0, lvi2)
    End Sub

    Private Sub TmrRemoved_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRemoved.Tick

        Exit Sub
        'removes barcode from list when no longer read near barcode scanner


        On Error Resume Next
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, maxRows)

            If CType(lvItems.Items(i).Tag, LviData).Scantime < Now.AddSeconds(-6) Then
                If CType(lvItems.Items(i).Tag, LviData).HasError = True Then
                    lvItems.Items(i).Remove()
                ElseIf CType(lvItems.Items(i).Tag, LviData).Dead = False Then
                    CType(lvItems.Items(i).Tag, LviData).Dead = True
                    lvItems.Items(i).ForeColor = Color.LightGray
                    lvItems.Items(i).UseItemStyleForSubItems = True
                    lvItems.Items(i).Tag.Done = True
                End If
            End If

        Next i
    End Sub

    Private Sub LvItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub BtnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        frmNet.InsertBarcode(Entry)
        Entry = ""
    End Sub

    Private Sub LblInfo_Click(sender As Object, e As EventArgs) Handles lblScanBarcode.Click, LabelStep2.Click
    End Sub

    ''' <summary>
    ''' Shared by the states that blink a prompt; each state sets it before calling BlinkStart.
    ''' </summary>
    Dim BlinkLabel As Label = LabelStep2

    Public Sub BlinkStart()
        tmrBlinkLabel.Enabled = True
    End Sub
    Public Sub BlinkStop()
        tmrBlinkLabel.Enabled() = False
        ' The label is made visible on stop, so it never stays hidden at the point where the blink
        ' stopped.
        BlinkLabel.Visible = True
    End Sub

    Private Sub TmrBlinkLabel_Tick(sender As Object, e As EventArgs) Handles tmrBlinkLabel.Tick
        If BlinkLabel.Visible Then BlinkLabel.Visible = False Else BlinkLabel.Visible = True
    End Sub


    Private Sub FrmRFIDcreate_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The first close is cancelled and sent through GotoFormCard. Because the static flag
        ' stays set, any later close goes ahead.
        Static HasBeenHere As Boolean = False
        If HasBeenHere = False Then
            HasBeenHere = True
            GotoFormCard()
            e.Cancel = True
        End If
    End Sub
End Class
