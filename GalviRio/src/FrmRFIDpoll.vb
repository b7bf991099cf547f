' Runs a timer-driven polling cycle for an RFID reader and shows the tags it finds in a list view.
' Each tick advances MyState by one step: request an inventory, wait for the reader, sync rows
' with the reported UIDs, read one tag's memory or AFI per tick, show detail for the first row,
' switch RF off and start again. SetMode only stores the mode; the next tick reacts to it, so
' leaving Off restarts the cycle and entering Off turns RF off. An empty sub-item marks work still
' to do, and "[err]" marks a failed read that is cleared each cycle so it gets retried. The
' barcode routines work on rows whose Tag is LviData and only look at the first 16 rows.
Option Explicit On

Partial Public Class FrmRFIDpoll


    ''' <summary>
    ''' Only a change to or from Off affects the state machine; switching between two other modes
    ''' leaves MyState as it is.
    ''' </summary>
    Enum Modes
        PatronCard
        CheckOut
        Off
        All
    End Enum
    ''' <summary>
    ''' R09 and R10 have empty cases, so a machine left in either stays there until a mode change
    ''' moves it.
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
    ''' <summary>
    ''' The code below uses literal sub-item indexes (1 and 3) rather than these names.
    ''' </summary>
    Enum LvColumns
        Barcode = 0
        ItemType = 1
        Title = 2
        Status = 3
    End Enum
    ''' <summary>
    ''' Advanced at most one step per timer tick.
    ''' </summary>
    Dim MyState As States = States.R00_Inactive
    Dim NewItemAdded As Boolean = False 'to trigger inventory
    Dim flagRFoff As Boolean = False
    Public IsStopped As Boolean = True

    Dim PatronTimeElapsed As Double = 0
    Dim ErrMsgTime As Double = 0
    Dim ErrorFlag As Boolean
    Dim TimeStarted As Date = Now
    ''' <summary>
    ''' Holds the mode seen at the end of the previous tick, so a mode change is detected on exactly
    ''' one tick.
    ''' </summary>
    Dim PreviousMode As Modes = Modes.Off
    ''' <summary>
    ''' ItemNoNeeded and UIDneeded are set by ItemNeeded or AFINeeded and consumed in the same tick
    ''' by the R06 or R07 branch.
    ''' </summary>
    Dim ItemNoNeeded As Integer
    Dim UIDneeded As String

    Dim CurrentMode As Modes = Modes.Off

    Private Sub TmrMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMain.Tick
        Static entered As Boolean = False
        entered = True
        Label1.Text = CStr(MyState)
        '----------------------------
        If PreviousMode <> CurrentMode Then
            If PreviousMode = Modes.Off Then MyState = States.R02_Start
            If CurrentMode = Modes.Off Then MyState = States.R01_RFoff
        End If
        '----------------------------
        Select Case MyState
            Case States.R01_RFoff
                ' The machine stays in R01 across ticks until the reader is no longer Busy, then
                ' drops to inactive.
                If frmRFID.Status <> frmRFID.Stati.Busy Then
                    If Not StandAlone Then frmRFID.RFoff()
                    MyState = States.R00_Inactive
                End If
            Case States.R00_Inactive
                IsStopped = True
                lblStopped.Text = "Stopped"
                ' do nothing
            Case States.R02_Start
                IsStopped = False
                If PreviousMode <> CurrentMode Then
                    lvItems.Items.Clear()
                End If
                lblStopped.Text = "Started"
                MyState = States.R03_RFIDrequestinventory
            Case States.R03_RFIDrequestinventory 'started here
                frmRFID.GetInventory()
                MyState = States.R04_RFIDwaitinginventory
            ' A Failed status restarts through R02 (which keeps the list because the mode is
            ' unchanged). Any status other than Failed or Done keeps waiting.
            Case States.R04_RFIDwaitinginventory
                If frmRFID.Status = frmRFID.Stati.Failed Then
                    MyState = States.R02_Start
                ElseIf frmRFID.Status = frmRFID.Stati.Done Then
                    MyState = States.R05_DisplayUIDs
                End If
                'listview add/remove items, if needed
            Case States.R05_DisplayUIDs
                Display_UIDs()
                'get itemIDs
                SetErrorsToTryAgain()
                MyState = States.R06_GetItemID
            Case States.R06_GetItemID
                ' Reads one tag per tick and stays in R06 until no row has an empty column 1.
                ' Writing "[err]" or an ID makes the cell non-empty, so each row is read once per
                ' cycle.
                If Not ItemNeeded() Then
                    MyState = States.R07_GetAFI
                Else
                    Dim mem As String = frmRFID.GetMemory(UIDneeded)
                    If mem = "[err]" Then
                        lvItems.Items.Item(ItemNoNeeded).SubItems.Item(1).Text = mem
                    Else
                        Dim tmpTag As RFIDtag = lvItems.Items.Item(ItemNoNeeded).Tag
                        tmpTag.Memory = mem
                        tmpTag.MemToModel()
                        mem = tmpTag.PrimaryItemID
                        ' "[none]" keeps the cell non-empty when the tag has no primary ID;
                        ' otherwise ItemNeeded would pick the same row on every tick.
                        If mem = "" Then mem = "[none]"
                        lvItems.Items.Item(ItemNoNeeded).SubItems.Item(1).Text = mem
                        ' Only a real ID is handed to frmNet; the "[none]" placeholder is not.
                        If tmpTag.PrimaryItemID <> "" Then frmNet.InsertBarcode(mem)
                        MyState = States.R06_GetItemID
                    End If
                End If
                'Get AFIs
            Case States.R07_GetAFI
                If Not AFINeeded() Then
                    MyState = States.R07B_ShowDetail
                Else
                    Dim mem As String = frmRFID.GetAFI(UIDneeded)
                    ' GetAFI signals failure with "-1", which becomes "[err]" so
                    ' SetErrorsToTryAgain clears it on the next cycle.
                    If mem = "-1" Then mem = "[err]"
                    lvItems.Items.Item(ItemNoNeeded).SubItems.Item(3).Text = mem
                    MyState = States.R07_GetAFI
                End If
            Case States.R07B_ShowDetail
                DetailFirstItem()
                MyState = States.R08_RestUp
            Case States.R08_RestUp
                ' Sleep blocks the timer's thread for 100 ms before the cycle restarts at R02.
                If StandAlone = False Then frmRFID.RFoff()
                Threading.Thread.Sleep(100)
                MyState = States.R02_Start
            Case States.R09_DisplayItemID
            Case States.R10_DisplayError
        End Select
        '----------------------------
        PreviousMode = CurrentMode
        entered = False
    End Sub

    ''' <summary>
    ''' Shows the first row's decoded tag. The first 32 characters of Memory are printed as eight
    ''' groups of 4, four groups per line. A shorter Memory just gives shorter or empty groups,
    ''' because Mid returns what is there.
    ''' </summary>
    Sub DetailFirstItem()
        If lvItems.Items.Count > 0 Then
            Dim tmp As RFIDtag = lvItems.Items.Item(0).Tag
            tmp.MemToModel()
            lblUID.Text = ToHex(tmp.UID, "")
            Dim temp As String = ToHex(Mid(tmp.Memory, 1, 4), " ") & "  "
            temp = temp & ToHex(Mid(tmp.Memory, 5, 4), " ") & "  "
            temp = temp & ToHex(Mid(tmp.Memory, 9, 4), " ") & "  "
            temp = temp & ToHex(Mid(tmp.Memory, 13, 4), " ") & vbCrLf
            temp = temp & ToHex(Mid(tmp.Memory, 17, 4), " ") & "  "
            temp = temp & ToHex(Mid(tmp.Memory, 21, 4), " ") & "  "
            temp = temp & ToHex(Mid(tmp.Memory, 25, 4), " ") & "  "
            temp = temp & ToHex(Mid(tmp.Memory, 29, 4), " ")
            lblMemory.Text = temp
            lblVersion.Text = CStr(tmp.Version)
            lblTypeOfUsage.Text = CStr(tmp.TypeOfUsage)
            lblParts.Text = CStr(tmp.PartsInItem)
            lblPartNo.Text = CStr(tmp.PartNumber)
            lblPrimaryID.Text = tmp.PrimaryItemID
            lblCRC.Text = tmp.CRCtext
            lblCountry.Text = tmp.CountryOfLibrary
            lblOwner.Text = tmp.OwnerLibrary
            grpDetail.Visible = True
        Else
            grpDetail.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Scans from the last row to the first, so it returns the highest-indexed row whose column 1
    ''' is empty. For example, with rows 0 to 2 and rows 0 and 2 empty, ItemNoNeeded becomes 2. The
    ''' row and its UID are stored in fields, not returned.
    ''' </summary>
    Function ItemNeeded() As Boolean
        Dim found As Boolean = False
        For i As Integer = lvItems.Items.Count - 1 To 0 Step -1
            Dim tmper As RFIDtag = lvItems.Items.Item(i).Tag
            Dim mem As String = lvItems.Items.Item(i).SubItems.Item(1).Text
            If mem = "" Then
                found = True
                ItemNoNeeded = i
                UIDneeded = tmper.UID
                Exit For
            End If
        Next
        Return found
    End Function

    ''' <summary>
    ''' Same scan as ItemNeeded, but it looks at column 3, where the AFI is shown.
    ''' </summary>
    Function AFINeeded() As Boolean
        Dim found As Boolean = False
        For i As Integer = lvItems.Items.Count - 1 To 0 Step -1
            Dim tmper As RFIDtag = lvItems.Items.Item(i).Tag
            Dim afi As String = lvItems.Items.Item(i).SubItems.Item(3).Text
            If afi = "" Then
                found = True
                ItemNoNeeded = i
                UIDneeded = tmper.UID
                Exit For
            End If
        Next
        Return found
    End Function

    Sub SetErrorsToTryAgain()
        For i As Integer = lvItems.Items.Count - 1 To 0 Step -1
            If lvItems.Items.Item(i).SubItems.Item(1).Text = "[err]" Then
                lvItems.Items.Item(i).SubItems.Item(1).Text = ""
            End If
            If lvItems.Items.Item(i).SubItems.Item(3).Text = "[err]" Then
                lvItems.Items.Item(i).SubItems.Item(3).Text = ""
            End If
        Next
    End Sub

    ''' <summary>
    ''' frmRFID.UID is read 1-based, from 1 to Count. Unseen UIDs get a new row with five empty
    ''' sub-items, so both the ID and AFI columns start as pending. For example, rows A, B and an
    ''' inventory of B, C give rows B, C. On Error Resume Next skips any failing statement instead
    ''' of stopping the sync.
    ''' </summary>
    Sub Display_UIDs()
        On Error Resume Next
        'first add if needed
        Dim matcher As Boolean
        Dim removeListItem As Boolean
        Dim UID As String

        For i As Integer = 1 To frmRFID.Count
            matcher = False
            UID = frmRFID.UID(i)
            For j As Integer = 0 To lvItems.Items.Count - 1
                Dim t As RFIDtag = lvItems.Items.Item(j).Tag
                If UID = t.UID Then matcher = True : Exit For
            Next
            If matcher = False Then
                Dim lvi As New ListViewItem
                Dim r As New RFIDtag
                r.UID = UID
                lvi.Tag = r
                lvi.Text = ToHex(UID, "")
                lvi.SubItems.Add("")
                lvi.SubItems.Add("")
                lvi.SubItems.Add("")
                lvi.SubItems.Add("")
                lvi.SubItems.Add("")
                lvItems.Items.Add(lvi)
            End If
        Next

        'then remove if needed
        For j As Integer = lvItems.Items.Count - 1 To 0 Step -1
            removeListItem = True
            Dim t As RFIDtag = lvItems.Items.Item(j).Tag
            For i As Integer = 1 To frmRFID.Count
                If t.UID = frmRFID.UID(i) Then removeListItem = False : Exit For
            Next
            If removeListItem Then lvItems.Items.Item(j).Remove()
        Next
    End Sub

    ''' <summary>
    ''' Searches only the first 16 rows and skips rows already Done. The message goes into column 3
    ''' in red, which needs per-sub-item styling turned on.
    ''' </summary>
    Sub DisplayLineError(ByVal bar As String, ByVal msg As String)
        Dim mylvi As ListViewItem = Nothing
        ' now find the barcode in question in the listview
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, 15)
            If Not CType(lvItems.Items.Item(i).Tag, LviData).Done Then
                If bar = lvItems.Items.Item(i).Tag.bar Then
                    mylvi = lvItems.Items.Item(i)
                    Exit For
                End If
            End If
        Next
        If mylvi IsNot Nothing Then
            mylvi.Tag.GotInfo = True
            mylvi.Tag.HasError = True
            mylvi.SubItems.Item(3).Text = msg
            mylvi.UseItemStyleForSubItems = False
            mylvi.SubItems.Item(3).ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Rows with info but not Done are shown yellow while SensitizeBottom (mt = 6) or SensitizeSide
    ''' runs. They are then marked Done and Resensitized.
    ''' </summary>
    Sub ResensitizeAll(ByVal mt As Integer)
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, 15)
            If lvItems.Items.Item(i).Tag.Done = False AndAlso lvItems.Items.Item(i).Tag.GotInfo = True Then
                lvItems.Items.Item(i).BackColor = Color.Yellow
                lvItems.Items.Item(i).ForeColor = Color.Black
                lvItems.Items.Item(i).UseItemStyleForSubItems = True
                ' Refresh paints the highlight before the sensitize call runs on this thread.
                lvItems.Refresh()
            End If
        Next
        If Val(mt) = 6 Then SensitizeBottom() Else SensitizeSide()
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, 15)
            If lvItems.Items.Item(i).Tag.Done = False AndAlso lvItems.Items.Item(i).Tag.GotInfo = True Then
                lvItems.Items.Item(i).BackColor = Color.White
                lvItems.Items.Item(i).ForeColor = Color.Black
                lvItems.Items.Item(i).Tag.Resensitized = True 'as a duplicate so not to be removed
                lvItems.Items.Item(i).Tag.Done = True
                lvItems.Items.Item(i).SubItems(3).Text = "Done"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Matches only rows without info yet. GotInfo is set before the lookups, so the row is not
    ''' matched again.
    ''' </summary>
    Sub ListViewTitle(ByVal bar As String)
        '--------------------- TITLE
        Dim mylvi As ListViewItem = Nothing
        ' now find the barcode in question in the listview
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, 15)
            If Not CType(lvItems.Items.Item(i).Tag, LviData).GotInfo Then
                If bar = lvItems.Items.Item(i).Tag.bar Then
                    mylvi = lvItems.Items.Item(i)
                    Exit For
                End If
            End If
        Next
        If mylvi IsNot Nothing Then
            '--------------- set up title
            mylvi.Tag.GotInfo = True
            GetResponse("AJ")
            GetResponse("AB")
            '------------------------
            Dim statusStr As String = ""
            Dim statusnum As Double
            ' Status codes 0 to 10 map to Mess(27) to Mess(37); for example, CK "3" gives
            ' Mess(30). Any other value leaves the cell empty.
            statusnum = Val(GetResponse("CK"))
            If statusnum = 0 Then statusStr = Language.Mess(27)
            If statusnum = 1 Then statusStr = Language.Mess(28)
            If statusnum = 2 Then statusStr = Language.Mess(29)
            If statusnum = 3 Then statusStr = Language.Mess(30)
            If statusnum = 4 Then statusStr = Language.Mess(31)
            If statusnum = 5 Then statusStr = Language.Mess(32)
            If statusnum = 6 Then statusStr = Language.Mess(33)
            If statusnum = 7 Then statusStr = Language.Mess(34)
            If statusnum = 8 Then statusStr = Language.Mess(35)
            If statusnum = 9 Then statusStr = Language.Mess(36)
            If statusnum = 10 Then statusStr = Language.Mess(37)
            mylvi.SubItems.Item(1).Text = statusStr ' item type
            mylvi.SubItems.Item(2).Text = GetResponse("AJ") ' itemtype title
            mylvi.SubItems.Item(3).Text = "" 'status
        End If
    End Sub

    ''' <summary>
    ''' Setting R01 makes the next tick switch RF off once the reader is not busy. The list is
    ''' cleared before the card form takes over.
    ''' </summary>
    Sub GotoFormCard()
        frmNet.BarcodeReset()
        MyState = States.R01_RFoff
        frmNet.BarcodeDupesOkay = False 'need to clear out Expecting Return
        lvItems.Items.Clear()
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
    End Sub

    Sub Start(Optional ByVal Show_me As Boolean = False)
        If Show_me Then Me.Show()
    End Sub
    ''' <summary>
    ''' Only records the mode; all the cases are empty. TmrMain_Tick compares it with PreviousMode
    ''' and acts on it.
    ''' </summary>
    Sub SetMode(ByVal mode As Modes)
        If mode <> CurrentMode Then
            Select Case mode
                Case Modes.PatronCard
                Case Modes.CheckOut
                Case Modes.Off
                Case Modes.All
            End Select
            CurrentMode = mode
        End If
    End Sub

    ''' <summary>
    ''' An existing live row with the same text gets a new scan time. If the scan direction changed,
    ''' its progress flags are reset and NewItemAdded is set. New barcodes are inserted at the top,
    ''' so the 16-row searches cover the most recent ones.
    ''' </summary>
    Public Sub ListViewBarcode(ByVal bartext As String, ByVal bardir As Integer)
        For i As Integer = 0 To Min(lvItems.Items.Count - 1, 15)
            With lvItems.Items(i)
                If .Text = bartext And .Tag.Dead = False Then
                    .Tag.scantime = Now
                    If .Tag.bardir <> bardir Then
                        .Tag.bardir = bardir
                        .Tag.Done = False
                        .Tag.GotInfo = False
                        .Tag.HasError = False
                        .Tag.Firstscan = Now 'first time scanned
                        .SubItems.Item(3).Text = ""
                        NewItemAdded = True
                    End If
                    ' Keeps the date-time text from its 12th character on, plus the direction, to
                    ' shorten the display.
                    .SubItems.Item(4).Text = Mid(Now.ToString & " " & Str(bardir), 12) 'shows current time, reduce display
                    Exit Sub
                End If
            End With
        Next
        'Else new
        Dim lvi As New ListViewItem
        'barcode
        lvi.Tag = New LviData(bartext)
        lvi.Tag.Bardir = bardir
        lvi.Text = bartext
        lvi.SubItems.Add("")
        lvi.SubItems.Add("")
        lvi.SubItems.Add("")
        lvi.SubItems.Add(Mid(Now.ToString & " " & Str(bardir), 12)) 'shows current time, reduce display
        lvItems.Items.Insert(0, lvi)
    End Sub

    Private Sub LvItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvItems.SelectedIndexChanged
    End Sub

End Class
