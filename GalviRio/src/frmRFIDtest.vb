' Runs a continuous RFID inventory test: after Start sets R02_Start, each tmrResponse tick moves
' MyState one step through asking frmRFID for an inventory, waiting for it to finish, syncing
' lvItems with the reported UIDs, reading each tag's memory and then its AFI, showing the first
' tag's details, and then turning RF off to begin again. A blank ItemType or Status cell marks a
' read still pending, and "[err]" marks a failed read. SetErrorsToTryAgain blanks the "[err]"
' cells once per cycle, so failed tags are retried on the next pass. ItemNeeded and AFINeeded pick
' the next row and leave its index and UID in ItemNoNeeded and UIDneeded for the same tick to use.
' Other methods fill rows from barcode scans and SIP responses, build SIP check-in and
' item-information messages through frmNet, buffer typed keys in Entry, and hand control to
' frmCard.
Imports System.Threading

Public Class frmRFIDtest

    ''' <summary>
    ''' Index 0 is the row's own Text; rows built by Display_UIDs get five extra subitems (1-5), and
    ''' rows built by ListViewBarcode get four, with subitem 4 holding the scan time.
    ''' </summary>
    Enum LvColumns As Integer 'for display
        Barcode = 0
        ItemType = 1
        Title = 2
        Status = 3
    End Enum

    ''' <summary>
    ''' Numbered in the order the timer walks them; Label1 shows the numeric value on every tick.
    ''' </summary>
    Enum States
        R00_Inactive
        R01_RFoff
        R02_Start
        R03_RFIDrequestinventory
        R04_RFIDwaitinginventory
        R05_DisplayUIDs
        R06_GetItemID
        R07_GetAFI
        R07B_ShowDetail
        R08_RestUp
        R09_DisplayItemID
        R10_DisplayError
    End Enum

    Enum Errors
        None
        RFIDtimeout
        InvalidItem
        InvalidClass
        MaxItemsExceeded
        UpsideDown
        General
    End Enum

    ''' <summary>
    ''' Keyboard buffer filled by the KeyDown handler, sent on Return, and cleared whenever
    ''' DisplayError shows a new error.
    ''' </summary>
    Private Entry As String = ""

    Private VideoPlayAgain As Boolean = False

    Private NormalTextColor As System.Drawing.Color
    ''' <summary>
    ''' Only TmrResponse_Tick acts on this; Start sets it to R02_Start and GotoFormCard sets it to
    ''' R01_RFoff.
    ''' </summary>
    Private MyState As States = States.R00_Inactive
    Private NewItemAdded As Boolean = False
    Dim flagRFoff As Boolean = False
    Private PatronTimeElapsed As Double = 0
    ''' <summary>
    ''' Milliseconds an error has been on screen, counted in timer intervals and reset to 0 by
    ''' DisplayError.
    ''' </summary>
    Private ErrMsgTime As Double = 0
    Private ErrorFlag As Boolean
    Dim TimeStarted As Date = Now

    ''' <summary>
    ''' Set by ItemNeeded or AFINeeded and read in the same tick; the index is only meaningful until
    ''' Display_UIDs next adds or removes rows.
    ''' </summary>
    Dim ItemNoNeeded As Integer
    Dim UIDneeded As String
    Dim BarDirection As Opt.Options.BarcodeDirectionTypes


    Private Sub TmrResponse_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrResponse.Tick
        Static busy As Boolean = False
        busy = True
        Label1.Text = CInt(MyState)

        Select Case MyState
            Case States.R01_RFoff
                ' RFoff is called on every tick in this state, including the one that moves to
                ' Inactive, unless StandAlone is set.
                If frmRFID.Status <> frmRFID.Stati.Busy Then MyState = States.R00_Inactive
                If Not StandAlone Then frmRFID.RFoff()

            Case States.R02_Start
                If frmRFID.Status <> frmRFID.Stati.Busy Then
                    MyState = States.R03_RFIDrequestinventory
                End If

            Case States.R03_RFIDrequestinventory
                ' The inventory is requested exactly once here; R04 then only polls
                ' frmRFID.Status.
                frmRFID.GetInventory()
                MyState = States.R04_RFIDwaitinginventory

            Case States.R04_RFIDwaitinginventory
                ' On Failed, R02 waits until the reader is no longer busy and then requests again;
                ' any status other than Failed or Done keeps waiting.
                If frmRFID.Status = frmRFID.Stati.Failed Then MyState = States.R02_Start

                Select Case frmRFID.Status
                    Case frmRFID.Stati.Done
                        MyState = States.R05_DisplayUIDs

                End Select

            Case States.R05_DisplayUIDs
                ' The rows are synced before errors are blanked, so only rows that are still on
                ' the antenna get retried.
                Display_UIDs()
                SetErrorsToTryAgain()
                MyState = States.R06_GetItemID

            Case States.R06_GetItemID

                ' One memory read per tick; the state stays R06 until no row has a blank ItemType.
                If Not ItemNeeded() Then
                    MyState = States.R07_GetAFI
                Else
                    Dim str = frmRFID.GetMemory(UIDneeded)
                    ' An "[err]" cell is not blank, so that row is skipped for the rest of this
                    ' cycle instead of being retried on every tick.
                    If str = "[err]" Then
                        lvItems.Items(ItemNoNeeded).SubItems(LvColumns.ItemType).Text = str
                    Else
                        Dim rf As RFIDtag = lvItems.Items(ItemNoNeeded).Tag
                        ' The raw memory is stored on the row's RFIDtag and parsed by MemToModel
                        ' before PrimaryItemID is read.
                        rf.Memory = str
                        rf.MemToModel()
                        str = rf.PrimaryItemID
                        ' Without "[none]" a tag with no primary ID would leave the cell blank,
                        ' and ItemNeeded would pick the same row on every tick.
                        If str = "" Then str = "[none]"
                        lvItems.Items(ItemNoNeeded).SubItems(LvColumns.ItemType).Text = str
                        MyState = States.R06_GetItemID
                    End If
                End If

            Case States.R07_GetAFI

                ' Same one-read-per-tick pattern as R06, but for the Status column; a "-1" reply
                ' is stored as "[err]" so SetErrorsToTryAgain clears it next cycle.
                If Not AFINeeded() Then
                    MyState = States.R07B_ShowDetail
                Else
                    Dim str = frmRFID.GetAFI(UIDneeded)
                    If str = "-1" Then str = "[err]"
                    lvItems.Items(ItemNoNeeded).SubItems(LvColumns.Status).Text = str
                    MyState = States.R07_GetAFI
                End If

            Case States.R07B_ShowDetail
                DetailFirstItem()
                MyState = States.R08_RestUp

            Case States.R08_RestUp
                If Not StandAlone Then frmRFID.RFoff()
                ' Sleeping on the UI thread freezes the form for 100 ms before the cycle restarts
                ' and the tags are inventoried again.
                Thread.Sleep(100)
                MyState = States.R02_Start

            Case States.R00_Inactive
                'Waiting for the setup form to call start. 

        End Select
        busy = False

        'display errors for a few seconds
        If ErrorFlag Then
            ' For example, with a 100 ms interval the total reaches 2100 on the 21st tick and the
            ' prompts return.
            ErrMsgTime += tmrResponse.Interval
            If ErrMsgTime > 2000 Then
                DisplayError(Errors.None)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows row 0, the earliest UID still listed, because Display_UIDs appends new rows at the
    ''' end.
    ''' </summary>
    Public Sub DetailFirstItem()
        'show the memory for the first item in the inventory pull
        If lvItems.Items.Count > 0 Then
            Dim rf As RFIDtag = lvItems.Items(0).Tag
            ' Re-parses Memory so the labels match the bytes shown even if Memory changed since
            ' the last parse.
            rf.MemToModel()
            lblUID.Text = ToHex(rf.UID, "")
            ' Lays out the first 32 characters of Memory (Mid is 1-based) as eight groups of four,
            ' four groups per line; a shorter Memory just yields shorter or empty groups.
            Dim str = ToHex(Mid(rf.Memory, 1, 4), " ") & "  "
            str &= ToHex(Mid(rf.Memory, 5, 4), " ") & "  "
            str &= ToHex(Mid(rf.Memory, 9, 4), " ") & "  "
            str &= ToHex(Mid(rf.Memory, 13, 4), " ") & vbCrLf
            str &= ToHex(Mid(rf.Memory, 17, 4), " ") & "  "
            str &= ToHex(Mid(rf.Memory, 21, 4), " ") & "  "
            str &= ToHex(Mid(rf.Memory, 25, 4), " ") & "  "
            str &= ToHex(Mid(rf.Memory, 29, 4), " ")
            lblMemory.Text = str
            lblVersion.Text = rf.Version
            lblTypeOfUsage.Text = CInt(rf.TypeOfUsage)
            lblParts.Text = rf.PartsInItem
            lblPartNo.Text = rf.PartNumber
            lblPrimaryID.Text = rf.PrimaryItemID
            lblCRC.Text = rf.CRCtext
            lblCountry.Text = rf.CountryOfLibrary
            lblOwner.Text = rf.OwnerLibrary
            grpDetail.Visible = True
        Else
            grpDetail.Visible = False
        End If
    End Sub

    Public Function ItemNeeded() As Boolean
        'determins if a status request from the reader is next
        Dim flag As Boolean = False
        ' Scans from the last row back, so the most recently appended UID is read first. For
        ' example, with 3 rows where row 2 is filled and row 1 is blank, it returns True with
        ' ItemNoNeeded = 1.
        For n = lvItems.Items.Count - 1 To 0 Step -1
            Dim rf As RFIDtag = lvItems.Items(n).Tag
            If lvItems.Items(n).SubItems(LvColumns.ItemType).Text = "" Then
                flag = True
                ItemNoNeeded = n
                UIDneeded = rf.UID
                Exit For
            End If
        Next
        Return flag
    End Function

    Public Function AFINeeded() As Boolean
        'determines if an afi request from the reader is next
        Dim flag As Boolean = False
        ' Same backward scan as ItemNeeded, but it looks for a blank Status cell.
        For n = lvItems.Items.Count - 1 To 0 Step -1
            Dim rf As RFIDtag = lvItems.Items(n).Tag
            If lvItems.Items(n).SubItems(LvColumns.Status).Text = "" Then
                flag = True
                ItemNoNeeded = n
                UIDneeded = rf.UID
                Exit For
            End If
        Next
        Return flag
    End Function

    Public Sub SetErrorsToTryAgain()
        'change errors to blank so it tries again
        For n = lvItems.Items.Count - 1 To 0 Step -1
            ' Only the exact text "[err]" is cleared; "[none]" and real values stay, so those tags
            ' are not read again while they remain listed.
            If lvItems.Items(n).SubItems(LvColumns.ItemType).Text = "[err]" Then
                lvItems.Items(n).SubItems(LvColumns.ItemType).Text = ""
            End If
            If lvItems.Items(n).SubItems(LvColumns.Status).Text = "[err]" Then
                lvItems.Items(n).SubItems(LvColumns.Status).Text = ""
            End If
        Next
    End Sub

    Public Sub Display_UIDs()
        ' Any statement that raises an error is skipped and the method carries on with the next
        ' one.
        On Error Resume Next
        Dim i As Integer
        Dim str As String
        Dim alreadyListed As Boolean
        Dim deleteflag As Boolean


        ' frmRFID.UID is indexed from 1 to Count, unlike the 0-based rows of lvItems.
        lblCnt.Text = frmRFID.Count
        For n = 1 To frmRFID.Count
            alreadyListed = False
            str = frmRFID.UID(n)
            ' Matches by raw UID stored on the RFIDtag, not by the hex text shown in the row.
            For m = 0 To lvItems.Items.Count - 1 'add any new UIDS
                Dim rf As RFIDtag = lvItems.Items(m).Tag
                If str = rf.UID Then
                    alreadyListed = True
                    Exit For
                End If
            Next
            If alreadyListed = False Then
                Dim lvi As New ListViewItem
                Dim rf = New RFIDtag
                rf.UID = str
                lvi.Tag = rf
                lvi.Text = ToHex(str, "")
                ' Blank subitems mark ItemType and Status as pending, which is what R06 and R07
                ' search for.
                lvi.SubItems.Add("")
                lvi.SubItems.Add("")
                lvi.SubItems.Add("")
                lvi.SubItems.Add("")
                lvi.SubItems.Add("")
                lvItems.Items.Add(lvi)
            End If
        Next
        ' Walking backwards keeps Remove from shifting rows that have not yet been checked; rows
        ' that remain keep their filled cells and are not read again.
        For m = lvItems.Items.Count - 1 To 0 Step -1 'remove any missing UIDS
            deleteflag = True
            Dim rf As RFIDtag = lvItems.Items(m).Tag
            For n = 1 To frmRFID.Count
                If rf.UID = frmRFID.UID(n) Then
                    deleteflag = False
                    Exit For
                End If
            Next
            If deleteflag = True Then
                lvItems.Items(m).Remove()
            End If
        Next
    End Sub


    Public Sub DisplayLineError(ByVal bar As String, ByVal msg As String)
        Dim lvi As ListViewItem = Nothing
        ' Looks only at the first 16 rows; for example, with 20 rows it checks indices 0 to 15.
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, 15)
            If CType(lvItems.Items(i).Tag, LviData).Done = False AndAlso bar = lvItems.Items(i).Tag.bar Then
                lvi = lvItems.Items(i)
                Exit For
            End If
        Next
        If Not lvi Is Nothing Then
            lvi.Tag.GotInfo = True
            lvi.Tag.HasError = True
            lvi.SubItems(LvColumns.Status).Text = msg
            ' Subitem colours only show once item-level styling is switched off.
            lvi.UseItemStyleForSubItems = False
            lvi.SubItems(LvColumns.Status).ForeColor = System.Drawing.Color.Red
        End If
    End Sub

    Private Sub DisplayError(ByVal et As Errors)
        ' Remembers the last error shown, so repeat reports of the same error neither redraw nor
        ' restart the 2-second display time.
        Static se As Errors
        If se = et Then Exit Sub
        se = et
        Select Case et
            ' Returns early, so it does not reset ErrMsgTime, set ErrorFlag or clear Entry like
            ' the other cases do.
            Case Errors.None
                ErrorFlag = False
                DisplayPrompts()
                Exit Sub
            Case Errors.RFIDtimeout
                lblPrompt.Text = "* ERROR: RFID Reader error. *"
                lblInfo.ForeColor = System.Drawing.Color.Magenta
                lblInfo.Text = "Device timeout."
            Case Errors.UpsideDown
                lblPrompt.Text = "* " & Mess(4) & ": " & Mess(48) & " *"
                lblInfo.ForeColor = System.Drawing.Color.Magenta
                lblInfo.Text = Mess(43)
            Case Errors.InvalidItem
                lblPrompt.Text = "* " & Mess(4) & ": " & Mess(24) & " *"
                lblInfo.ForeColor = System.Drawing.Color.Magenta
                lblInfo.Text = Mess(25)
            Case Errors.InvalidClass
                ' Shows the current value of AF as the reason.
                lblPrompt.Text = "* " & Mess(4) & ": " & AF & " *"
                lblInfo.ForeColor = System.Drawing.Color.Magenta
                lblInfo.Text = Mess(26)
            Case Errors.General
                lblPrompt.Text = "* " & Mess(4)
                lblInfo.ForeColor = System.Drawing.Color.Magenta
                lblInfo.Text = "Item(s) with errors. Remove and try again."

        End Select
        ErrMsgTime = 0
        ErrorFlag = True
        ' Drops any half-typed keyboard input along with the error.
        Entry = ""

    End Sub

    Public Sub RequestItemCheckIn()
        'add item to inventory in ils
        Dim msg As String
        PatronTimeElapsed = 0
        ' With no ILS configured, an entry starting with "99" is kept in Fake for later use.
        If Mid(Entry, 1, 2) = "99" And Opt.Options.ILS = Opt.Options.ILStypes.None Then Fake = Entry
        'save it for the next time through

        msg = "09" 'item check in request
        msg = msg & "N" 'no block
        msg = msg & frmNet.SipFixDate(Now) 'transaction date
        msg = msg & frmNet.SipFixDate(Now) 'return date
        msg = msg & "AO" & AO & delimiter
        msg = msg & "AA" & AA & delimiter
        msg = msg & "AB" & AB & delimiter
        msg = msg & "AC" & AC & delimiter
        msg = msg & "AD" & AD & delimiter

        frmNet.SIPsend(msg, False)

    End Sub

    Public Sub ResensitizeAll(ByVal mt As Integer)
        ' Highlights the first 16 rows that have info but are not done, and repaints before the
        ' sensitize call so the yellow shows while it runs.
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, 15)
            If lvItems.Items(i).Tag.Done = False AndAlso lvItems.Items(i).Tag.GotInfo = True Then
                lvItems.Items(i).BackColor = Color.Yellow
                lvItems.Items(i).ForeColor = Color.Black
                lvItems.Items(i).UseItemStyleForSubItems = True
                lvItems.Refresh()
            End If
        Next
        ' An mt of 6 selects the bottom sensitizer, and any other value selects the side one.
        If Val(mt) = 6 Then
            IOmod.SensitizeBottom()
        Else
            IOmod.SensitizeSide()
        End If
        ' Uses the same row test as the first loop, so the rows that were highlighted are the ones
        ' marked Done and Resensitized.
        For i1 As Integer = 0 To Min(lvItems.Items.Count - 1, 15)
            If lvItems.Items(i1).Tag.Done = False AndAlso lvItems.Items(i1).Tag.GotInfo = True Then
                lvItems.Items(i1).BackColor = Color.White
                lvItems.Items(i1).ForeColor = Color.Black
                lvItems.Items(i1).Tag.Resensitized = True
                lvItems.Items(i1).Tag.Done = True
                lvItems.Items(i1).SubItems(LvColumns.Status).Text = "Done"
            End If
        Next

    End Sub

    Public Sub ListViewTitle(ByVal bar As String)
        Dim lvi As ListViewItem = Nothing
        ' Picks the first of the first 16 rows whose barcode matches and whose info has not yet
        ' arrived.
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, 15)
            If CType(lvItems.Items(i).Tag, LviData).GotInfo = False AndAlso bar = lvItems.Items(i).Tag.bar Then
                lvi = lvItems.Items(i)
                Exit For
            End If
        Next
        If Not lvi Is Nothing Then
            lvi.Tag.GotInfo = True
            Dim msg = GetResponse("AJ") 'title
            msg = GetResponse("AB") 'barcode
            Dim temp As String = ""

            ' Val turns a missing or non-numeric CK into 0, which shows Mess(27); codes above 10
            ' leave ItemType blank.
            Select Case Val(GetResponse("CK"))
                Case 0
                    temp = Mess(27) 'RFIDTAG
                Case 1
                    temp = Mess(28) 'Book
                Case 2
                    temp = Mess(29) 'Serial
                Case 3
                    temp = Mess(30) 'Magazine
                Case 4
                    temp = Mess(31) 'Govt document
                Case 5
                    temp = Mess(32) 'Audio C.D.
                Case 6
                    temp = Mess(33) 'Video D.V.D.
                Case 7
                    temp = Mess(34) 'VHS Video
                Case 8
                    temp = Mess(35) 'Audio Cassette
                Case 9
                    temp = Mess(36) 'Phonograph Record
                Case 10
                    temp = Mess(37) 'Cassette Disk
            End Select
            lvi.SubItems(LvColumns.ItemType).Text = temp
            lvi.SubItems(LvColumns.Title).Text = GetResponse("AJ")
            lvi.SubItems(LvColumns.Status).Text = ""
        End If
    End Sub

    Public Sub GotoFormCard()
        frmNet.BarcodeReset()
        ' R01_RFoff makes the timer turn the reader off and then go inactive while the form is
        ' hidden.
        MyState = States.R01_RFoff
        frmNet.BarcodeDupesOkay = False
        ' Clearing the rows means the next Start begins with an empty list, so every tag is read
        ' again.
        lvItems.Items.Clear()
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
    End Sub

    Private Sub FrmStep1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' btnSend is placed just past the form's right edge in Load, so it can hold focus without
        ' being seen.
        btnSend.Focus()
        Dim val As Double = e.KeyValue

        Select Case val
            Case Keys.Escape
                End

            Case Keys.Return
                frmNet.InsertBarcode(Entry)
                Entry = ""

            Case Keys.Back
                If Len(Entry) > 0 Then Entry = Mid(Entry, 1, Len(Entry) - 1)

            Case Keys.ShiftKey, Keys.ControlKey, Keys.Menu ' modifier keys add nothing
            ' Numpad codes are 48 above the digit characters; for example, NumPad7 is 103, and 103
            ' - 48 = 55 gives "7".
            Case Keys.NumPad0 To Keys.NumPad9 : Entry += Chr(val - 48)
            Case Else
                ' Other key codes become characters directly, so the top-row digits 48-57 give
                ' "0"-"9".
                Entry += Chr((val)) ' 58 and above are alpha lc
        End Select
        ' Stops the key from also reaching the focused control.
        e.Handled = True
        e.SuppressKeyPress = True


    End Sub


    ''' <summary>
    ''' Must be called before the timer does anything, since R00_Inactive takes no action.
    ''' </summary>
    Public Sub Start()
        Opt.Options.GetForm(Me)
        PatronTimeElapsed = 0
        ' Turns off frmRFIDpoll so its polling does not run alongside this form's inventory cycle.
        frmRFIDpoll.SetMode(FrmRFIDpoll.Modes.Off)
        MyState = States.R02_Start
        DisplayPrompts()
        ReceiptItemCount = 0
    End Sub

    Private Sub DisplayPrompts()
        lblPrompt.Text = "RFID Inventory"
        lblPrompt.ForeColor = Color.White
        lblInfo.Text = "Place RFID items on the antenna."
        lblInfo.ForeColor = Color.White

    End Sub

    Private Sub FrmItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Parks btnSend off-screen to the right; KeyDown gives it focus.
        btnSend.Left = Me.Width + 5
        If FlagFullScreen Then
            If Opt.Options.DisplayMouse = False Then Cursor.Hide()
            FullScreen(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sends a SIP "17" item-information message; AB is set to the barcode first so the message
    ''' carries it.
    ''' </summary>
    Public Sub RequestItemInfo(ByVal bar As String)
        'get a particular item information ie status.  this doesn't seem to be used anymore

        If Mid(bar, 1, 2) = "99" And Opt.Options.ILS = Opt.Options.ILStypes.None Then Fake = bar

        PatronTimeElapsed = 0
        AB = bar
        Dim msg = "17" 'item information request
        msg = msg & frmNet.SipFixDate(Now) 'transaction date
        msg = msg & "AO" & AO & delimiter
        msg = msg & "AB" & AB & delimiter
        msg = msg & "AC" & AC & delimiter
        frmNet.SIPsend(msg, False)
    End Sub

    Private Sub BtnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        ' Saves this form's settings before the list is cleared and the form is hidden.
        Opt.Options.SaveForm(Me)
        GotoFormCard()
    End Sub

    Private Sub FrmItems_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        NormalTextColor = Color.White


    End Sub

    Private Sub TmrBarcode_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBarcode.Tick

    End Sub

    Public Sub ListViewBarcode(ByVal bartext As String, ByVal bardir As Integer)
        'add a new barcode to the listview
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, 15)
            Dim lvi As ListViewItem = lvItems.Items(i)
            If lvi.Text = bartext And lvi.Tag.Dead = False Then 'ignore baddata and dups
                lvi.Tag.scantime = Now
                'reset all on a change in direction
                If lvi.Tag.bardir <> bardir Then
                    lvi.Tag.bardir = bardir
                    lvi.Tag.Done = False
                    lvi.Tag.GotInfo = False
                    lvi.Tag.HasError = False
                    lvi.Tag.Firstscan = Now
                    lvi.SubItems(LvColumns.Status).Text = ""
                    NewItemAdded = True
                End If
                ' Shows the current time and direction, dropping the first 11 characters of
                ' Now.ToString.
                lvi.SubItems(4).Text = Mid(Now.ToString & " " & Str(bardir), 12)
                Exit Sub
            End If
        Next
        Dim lvii As New System.Windows.Forms.ListViewItem
        lvii.Tag = New LviData(bartext)
        lvii.Tag.bardir = bardir
        lvii.Text = bartext 'add a new one
        lvii.SubItems.Add("")
        lvii.SubItems.Add("")
        lvii.SubItems.Add("")
        lvii.SubItems.Add(Mid(Now.ToString & " " & Str(bardir), 12))
        ' Inserting at the top keeps the newest scans inside the 16-row window the other methods
        ' search.
        lvItems.Items.Insert(0, lvii)
    End Sub

    Private Sub TmrRemoved_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRemoved.Tick
        Exit Sub
        On Error Resume Next
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, 15)
            If CType(lvItems.Items(i).Tag, LviData).Scantime < Now.AddSeconds(-6) Then
                If CType(lvItems.Items(i).Tag, LviData).HasError = True Then
                    lvItems.Items(i).Remove()
                Else
                    If CType(lvItems.Items(i).Tag, LviData).Dead = False Then
                        CType(lvItems.Items(i).Tag, LviData).Dead = True
                        lvItems.Items(i).ForeColor = Color.LightGray
                        lvItems.Items(i).UseItemStyleForSubItems = True
                        lvItems.Items(i).Tag.Done = True
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub LvItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvItems.SelectedIndexChanged
    End Sub


    Private Sub FrmRFIDtest_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only the first close request is turned into a hide through GotoFormCard; later requests
        ' skip the cancel and let the form close.
        Static busy As Boolean = False
        If busy Then Exit Sub
        busy = True
        'run gotoform before close switches screens in OS eg wind-D enters windows 
        GotoFormCard()
        e.Cancel = True
    End Sub
End Class
