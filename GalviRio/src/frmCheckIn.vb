' Runs a self-service check-in screen: scanned barcodes become grid rows, and a response timer
' sends a SIP check-in request for each new row, fills the row and the shared receipt arrays from
' the reply, then resensitizes the answered rows once scanning pauses. Barcodes arrive through the
' barcode timer, and typed entries are passed to FrmNet.InsertBarcode. MyState is shared by both
' timers and decides what each response tick does; setting it to Inactive, as GotoFormCard and
' GotoFormReceipt do, stops both timers from acting. Each row's Tag holds an LviData whose
' GotInfo, Done and HasError flags carry the row through the cycle. Start must run before items
' are scanned, since it resets the timeout, the receipt count and the state.
Imports GalviRio.IOmod

Public Class frmCheckIn
    ''' <summary>
    ''' The response timer handles only Inactive, WaitingItem, WaitingSIPinfo, SecurityStarted and
    ''' WaitingSIPcheckin; any other value falls through its Select Case with no state action.
    ''' </summary>
    Public Enum States As Integer
        Inactive = 0  ' Do nothing
        WaitingItem = 1  ' after start
        WaitingSIPinfo = 2   ' waiting for sip info
        DisplayError = 3     ' shows an error
        WaitingSIPcheckout = 4
        SecurityStarted = 5
        WaitingSIPcheckin = 6
        SecurityDone = 7
        Receipt = 8
        ThankYou = 9
    End Enum

    ''' <summary>
    ''' DisplayError picks a prompt for each value other than None; None clears the error display.
    ''' </summary>
    Public Enum Errors As Integer
        None = 0              ' no error
        InvalidItem = 1
        InvalidClass = 2
        MaxItemsExceeded = 3
        UpsideDown = 4
        General = 5
    End Enum

    ''' <summary>
    ''' Holds characters typed through the key handler until Enter or btnSend passes them to
    ''' FrmNet.InsertBarcode; DisplayError also empties it.
    ''' </summary>
    Private Entry As String = ""
    Private VideoPlayAgain As Boolean = False
    Private NormalTextColor As Color
    Private MyState As States = States.Inactive
    Private NewItemAdded As Boolean = False
    ''' <summary>
    ''' Counts milliseconds since Start or the last SIP request; both waiting states send the patron
    ''' back to the card form once it passes PatronTimeout seconds.
    ''' </summary>
    Private PatronTimeElapsed As Double = 0
    ''' <summary>
    ''' Counts milliseconds that an error prompt has been shown; the response timer clears the error
    ''' after 7000.
    ''' </summary>
    Private ErrMsgTime As Double = 0
    Private ErrorFlag As Boolean
    ''' <summary>
    ''' Holds the direction of the latest scan, parsed from the barcode suffix in TmrBarcode_Tick
    ''' and compared with the media class direction in the SIP reply.
    ''' </summary>
    Private BarDirection As Opt.Options.BarcodeDirectionTypes

    ''' <summary>
    ''' Holds the column names used to address dgvItems cells.
    ''' </summary>
    Private Class DgvColumns
        Public Const ItemID As String = "clmItemID"
        Public Const Location As String = "clmLocation"
        Public Const Title As String = "clmTitle"
        Public Const Status As String = "clmStatus"
        Public Const Message As String = "clmMessage"
    End Class

    ''' <summary>
    ''' Counts barcode timer ticks; every eleventh tick resets the reader, even when nothing was
    ''' read.
    ''' </summary>
    Private count As Integer = 0

    Private Sub TmrResponse_Tick(sender As Object, e As EventArgs) Handles tmrResponse.Tick
        ' Kept across ticks so that the reply handled in WaitingSIPinfo is matched to the barcode
        ' requested on an earlier tick.
        Static currentBar As String
        ' Set while ResensitizeAll runs, so the SecurityStarted branch is not entered a second
        ' time while it is still running.
        Static sslock As Boolean
        Select Case MyState
            Case States.WaitingItem
                ' Each tick adds the timer interval. For example, with PatronTimeout 60 the card
                ' form returns once more than 60000 ms pass without a new request.
                PatronTimeElapsed += tmrResponse.Interval
                If FlagDebugMode Then
                    FrmTestCard.lblTimeout.Text = Format(PatronTimeElapsed / 1000, "0")
                End If
                If PatronTimeElapsed > PatronTimeout * 1000 Then
                    GotoFormCard()
                    Exit Sub
                End If
                ' Only one request is in flight at a time: the first row that is not Done, not
                ' Dead and has no info yet is sent, and the state then waits for its reply.
                For row As Integer = 0 To dgvItems.Rows.Count - 1
                    If Not CType(dgvItems.Rows(row).Tag, LviData).Done AndAlso Not CType(dgvItems.Rows(row).Tag, LviData).Dead AndAlso Not CType(dgvItems.Rows(row).Tag, LviData).GotInfo Then
                        currentBar = CType(dgvItems.Rows(row).Tag, LviData).Bar
                        RequestItemCheckIn(currentBar)
                        MyState = States.WaitingSIPinfo
                        Exit Sub
                    End If
                Next
                Dim AnyNotDone As Boolean = False
                For row As Integer = 0 To dgvItems.Rows.Count - 1
                    If Not CType(dgvItems.Rows(row).Tag, LviData).Done Then AnyNotDone = True
                Next
                ' When every row is Done, nothing more happens until a new scan arrives.
                If AnyNotDone Then
                    Dim somethingNew As Boolean = False
                    For row As Integer = 0 To dgvItems.Rows.Count - 1
                        ' A row first scanned within the last two seconds holds off the batch
                        ' check, so items still being placed on the pad are not resensitized yet.
                        If dgvItems.Rows(row).Tag.Firstscan.AddSeconds(2) > Now Then
                            somethingNew = True
                        End If
                    Next
                    If Not somethingNew Then
                        Dim HaveError As Boolean = False
                        ' HasError is cleared as it is reported. The general error therefore shows
                        ' once for those rows, and a later tick with no errors left moves on to
                        ' SecurityStarted.
                        For row As Integer = 0 To dgvItems.Rows.Count - 1
                            If dgvItems.Rows(row).Tag.Dead = False AndAlso dgvItems.Rows(row).Tag.HasError = True Then
                                HaveError = True
                                dgvItems.Rows(row).Tag.HasError = False
                            End If
                        Next
                        If HaveError Then
                            DisplayError(Errors.General)
                        Else
                            MyState = States.SecurityStarted
                        End If
                    End If
                End If

            Case States.WaitingSIPinfo
                PatronTimeElapsed += tmrResponse.Interval
                If PatronTimeElapsed > PatronTimeout * 1000 Then
                    GotoFormCard()
                    Exit Sub
                End If
                ' The ready flag is cleared first so the same reply is not processed twice.
                If FrmNet.SIPreplyReady Then
                    FrmNet.SIPreplyReady = False
                    FrmDatabase.Logsip2(False)
                    ' An empty AJ (title) field is treated as an unknown item. DisplayLineError
                    ' marks the row as answered, so it is not requested again.
                    If GetResponse("AJ") = "" Then
                        DisplayError(Errors.InvalidItem)
                        DisplayLineError(currentBar, "Not in database")
                        MyState = States.WaitingItem
                    Else
                        DisplayPrompts()
                        ' Classes above 10 fold to 0, so CK 15 gives class 0. Classes 0 through 10
                        ' index the per-class direction option.
                        Dim MediaClass = CInt(Val(GetResponse("CK")))
                        If MediaClass > 10 Then MediaClass = 0
                        Dim ClassDirection = Opt.Options.BarcodeDirection(MediaClass)
                        ' An item is flagged upside down only when the class direction and the
                        ' scanned direction are both known and differ, for example a Forward scan
                        ' of a class set to Reverse.
                        If ClassDirection <> Opt.Options.BarcodeDirectionTypes.Unknown AndAlso ClassDirection <> BarDirection AndAlso BarDirection <> Opt.Options.BarcodeDirectionTypes.Unknown Then
                            DisplayError(Errors.UpsideDown)
                            ' ListViewTitle runs first so the row is filled and marked GotInfo.
                            ' DisplayLineError then finds it by barcode among the rows not yet
                            ' Done.
                            ListViewTitle(currentBar)
                            DisplayLineError(currentBar, "Upside down")
                            MyState = States.WaitingItem
                        Else
                            ListViewTitle(currentBar)
                            MyState = States.WaitingItem
                        End If
                    End If
                End If


            Case States.SecurityStarted
                If Not sslock Then
                    sslock = True
                    ' Marks every answered, not-Done row as Done, after which the WaitingItem
                    ' branch no longer re-requests or re-checks those rows.
                    ResensitizeAll(1)
                    MyState = States.WaitingSIPcheckin
                    sslock = False
                End If
            ' No check-in reply is awaited here; the state goes straight back to WaitingItem.
            Case States.WaitingSIPcheckin
                MyState = States.WaitingItem

            ' Inactive returns before the error timer, so an error prompt left showing is not
            ' cleared while the form is inactive.
            Case States.Inactive
                Exit Sub
        End Select
        ' This is reached only from branches that did not Exit Sub, so ticks that send a request
        ' or time out do not count toward the 7000 ms.
        If ErrorFlag Then
            ErrMsgTime += tmrResponse.Interval
            If ErrMsgTime > 7000 Then DisplayError(Errors.None)
        End If
    End Sub

    ''' <summary>
    ''' Marks the first not-Done row with this barcode as answered and in error, and puts msg in its
    ''' Status cell; nothing happens if no row matches.
    ''' </summary>
    Public Sub DisplayLineError(ByVal bar As String, ByVal msg As String)
        Dim row As DataGridViewRow = Nothing
        For barRow As Integer = 0 To dgvItems.Rows.Count - 1
            If Not CType(dgvItems.Rows(barRow).Tag, LviData).Done AndAlso bar = dgvItems.Rows(barRow).Tag.bar Then
                row = dgvItems.Rows(barRow)
                Exit For
            End If
        Next
        If row IsNot Nothing Then
            row.Tag.GotInfo = True
            row.Tag.HasError = True
            row.Cells(DgvColumns.Status).Value = msg
        End If

    End Sub
    ''' <summary>
    ''' Sets the prompt and info labels for an error and restarts the 7000 ms display count. None
    ''' instead clears the flag and restores the normal prompts, which also resets the info colour
    ''' to white.
    ''' </summary>
    Private Sub DisplayError(ByVal et As Errors)
        Select Case et
            Case Errors.None
                ErrorFlag = False
                DisplayPrompts()
                Exit Sub
            Case Errors.UpsideDown
                lblPrompt.Text = "* " & Mess(4) & ": " & Mess(48) & " *"
                lblInfo.ForeColor = Color.Magenta
                lblInfo.Text = Mess(43)
            Case Errors.InvalidItem
                lblPrompt.Text = "* " & Mess(4) & ": " & Mess(24) & " *"
                lblInfo.ForeColor = Color.Magenta
                lblInfo.Text = Mess(25)
            Case Errors.InvalidClass
                lblPrompt.Text = "* " & Mess(4) & ": " & AF & " *"
                lblInfo.ForeColor = Color.Magenta
                lblInfo.Text = Mess(26)
            Case Errors.General
                lblPrompt.Text = "* " & Mess(4)
                lblInfo.ForeColor = Color.Magenta
                lblInfo.Text = "Item(s) with errors. Remove and try again."
        End Select
        ErrMsgTime = 0
        ErrorFlag = True
        ' Clearing Entry drops any partly typed barcode.
        Entry = ""
    End Sub
    ''' <summary>
    ''' Builds a SIP2 checkin (09) message: no-block N, then transaction and return timestamps both
    ''' set to now, an AP location for WorldShare and SirsiUnicorn only, and then institution AO,
    ''' item AB and terminal password AC, each ended by delimiter. It also resets the patron
    ''' timeout. The reply is picked up by the response timer through FrmNet.SIPreplyReady.
    ''' </summary>
    Public Sub RequestItemCheckIn(ByVal bar As String)
        PatronTimeElapsed = 0
        If Mid(bar, 1, 2) = "99" And Opt.Options.ILS = Opt.Options.ILStypes.None Then Fake = bar
        Dim outstring As String = "09"
        outstring &= "N"
        outstring &= FrmNet.SipFixDate(Now)
        outstring &= FrmNet.SipFixDate(Now)
        If Opt.Options.ILS = Opt.Options.ILStypes.WorldShare Then outstring &= "APSelf-check Station" & delimiter
        If Opt.Options.ILS = Opt.Options.ILStypes.SirsiUnicorn Then outstring &= "APSelf-check Station" & delimiter
        outstring &= "AO" & AO & delimiter
        outstring &= "AB" & bar & delimiter
        outstring &= "AC" & AC & delimiter
        FrmNet.SIPsend(outstring, False)
    End Sub

    ''' <summary>
    ''' Acts on rows that have SIP info and are not Done. They show yellow while SensitizeSide runs,
    ''' then turn white and are marked Resensitized and Done, with the status Done.
    ''' </summary>
    Public Sub ResensitizeAll(ByVal mt As Integer)
        For rc As Integer = 0 To dgvItems.Rows.Count - 1
            If dgvItems.Rows(rc).Tag.Done = False AndAlso dgvItems.Rows(rc).Tag.GotInfo = True Then
                dgvItems.Rows(rc).DefaultCellStyle.BackColor = Color.Yellow
                dgvItems.Rows(rc).DefaultCellStyle.ForeColor = Color.Black
                ' Refreshing inside the loop repaints each yellow row before SensitizeSide is
                ' called.
                dgvItems.Refresh()
            End If
        Next
        SensitizeSide()
        For rc As Integer = 0 To dgvItems.Rows.Count - 1
            If dgvItems.Rows(rc).Tag.Done = False AndAlso dgvItems.Rows(rc).Tag.GotInfo = True Then
                dgvItems.Rows(rc).DefaultCellStyle.BackColor = Color.White
                dgvItems.Rows(rc).DefaultCellStyle.ForeColor = Color.Black
                dgvItems.Rows(rc).Tag.Resensitized = True
                dgvItems.Rows(rc).Tag.Done = True
                dgvItems.Rows(rc).Cells(DgvColumns.Status).Value = "Done"
            End If
        Next
        dgvItems.Refresh()
    End Sub

    ''' <summary>
    ''' Fills the first row with this barcode that has no info yet from the current SIP reply. It
    ''' records the item once in the receipt arrays and prints a hold ticket when the reply names a
    ''' hold.
    ''' </summary>
    Public Sub ListViewTitle(ByVal bar As String)
        Dim row As DataGridViewRow = Nothing
        For barRow As Integer = 0 To dgvItems.Rows.Count - 1
            If Not CType(dgvItems.Rows(barRow).Tag, LviData).GotInfo AndAlso bar = dgvItems.Rows(barRow).Tag.bar Then
                row = dgvItems.Rows(barRow)
                Exit For
            End If
        Next

        If row IsNot Nothing Then
            row.Tag.GotInfo = True
            Dim tit As String = GetResponse("AJ")
            Dim idnum As String = bar ' GetResponse("AB")
            Dim [class] As Double
            Dim iclass As String
            ' CK values 0 through 10 map to Mess(27) through Mess(37); any other value leaves
            ' iclass unset.
            [class] = Val(GetResponse("CK"))
            If [class] = 0 Then
                iclass = Mess(27)
            ElseIf [class] = 1 Then
                iclass = Mess(28)
            ElseIf [class] = 2 Then
                iclass = Mess(29)
            ElseIf [class] = 3 Then
                iclass = Mess(30)
            ElseIf [class] = 4 Then
                iclass = Mess(31)
            ElseIf [class] = 5 Then
                iclass = Mess(32)
            ElseIf [class] = 6 Then
                iclass = Mess(33)
            ElseIf [class] = 7 Then
                iclass = Mess(34)
            ElseIf [class] = 8 Then
                iclass = Mess(35)
            ElseIf [class] = 9 Then
                iclass = Mess(36)
            ElseIf [class] = 10 Then
                iclass = Mess(37)
            End If

            ' Receipt entries are keyed by barcode, so rescanning the same item adds no second
            ' receipt line and prints no second hold ticket; Start resets the count for each
            ' session.
            Dim ItemSeenAlready As Boolean = False
            For i As Integer = 0 To ReceiptItemCount - 1
                If ReceiptItemID(i) = idnum Then
                    ItemSeenAlready = True
                    Exit For
                End If
            Next
            If ItemSeenAlready = False Then
                ReceiptItemTitle(ReceiptItemCount) = tit
                ReceiptItemType(ReceiptItemCount) = GetResponse("AQ")
                ReceiptItemID(ReceiptItemCount) = idnum
                ReceiptItemCount += 1
            End If

            ' Uses the CT field for the location when it has a value, otherwise AQ.
            Dim new_location = GetResponse("CT")
            If new_location = "" Then new_location = GetResponse("AQ")

            row.Cells(DgvColumns.Location).Value = new_location
            row.Cells(DgvColumns.Title).Value = GetResponse("AJ")
            row.Cells(DgvColumns.Status).Value = ""
            row.Cells(DgvColumns.Message).Value = GetResponse("AF")

            ' Do we have a Hold?
            Dim sStr = GetResponse("DA")
            ' A hold is shown and printed only the first time the item is seen since Start.
            If sStr <> "" And Not ItemSeenAlready Then
                row.Cells(DgvColumns.Message).Value = "HOLD: " & sStr
                HOLDonIhisItem(sStr, new_location, tit)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns "first [middle] last" into "last, first [middle]": "A B C" gives "C, A B" and "A C"
    ''' gives "C, A". Names that contain a comma, or have no inner space after trimming, come back
    ''' unchanged. With four or more words, only the first two are kept after the comma.
    ''' </summary>
    Public Function Lastnamefirst(ByVal fullname As String) As String
        Dim ln As String = fullname
        Dim str As String = fullname
        Try
            If Not ln.Contains(",") AndAlso ln.Trim.Contains(" ") Then
                Dim parts As String() = Split(ln, " ")
                Dim lname As String = parts(parts.Length - 1)
                Dim fname As String = parts(0)
                If parts.Length > 2 Then
                    fname &= " " & parts(1)
                End If
                str = lname & ", " & fname
            End If
        Catch ex As Exception
        End Try
        Return str
    End Function
    ''' <summary>
    ''' Expects holdfor shaped as "name (date, phone)". The name is taken before "(", the date
    ''' between "(" and ",", and the phone between "," and ")". A 10-character phone such as
    ''' 0123456789 becomes 012-345-6789. A ticket is printed in every case, with whatever parts were
    ''' parsed.
    ''' </summary>
    Public Sub HOLDonIhisItem(ByVal holdfor As String, ByVal Destination As String, ByVal Title As String)
        Dim mmname As String = ""
        Dim date_end As String = ""
        Dim phone As String = ""
        Dim sind As Integer = 1
        Try
            sind = InStr(holdfor, "(")
            Dim cind As Integer = InStr(holdfor, ",")
            Dim eind As Integer = InStr(holdfor, ")")
            mmname = Mid(holdfor, 1, sind - 1).Trim
            mmname = Lastnamefirst(mmname)
            date_end = Mid(holdfor, sind + 1, cind - sind - 1)
            phone = Mid(holdfor, cind + 1, eind - cind - 1).Trim
            If phone.Length = 10 Then phone = Mid(phone, 1, 3) & "-" & Mid(phone, 4, 3) & "-" & Mid(phone, 7, 4)
        Catch ex As Exception
            ' With no "(" the first Mid gets a negative length and throws, and Mid from position 0
            ' throws here too, so the date stays empty. With "(" but no ",", the name is kept and
            ' the date becomes everything from "(" on.
            Try
                date_end = Mid(holdfor, sind)
            Catch
            End Try
        End Try
        PrintHoldTicket.PrintHold(mmname, date_end, phone, Destination, Title)
    End Sub

    ''' <summary>
    ''' Setting Inactive first stops both timers from acting before the grid is cleared. Duplicate
    ''' barcodes are disallowed again on leaving, and the card form is started before being shown.
    ''' </summary>
    Public Sub GotoFormCard()
        MyState = States.Inactive
        FrmNet.BarcodeDupesOkay = False
        dgvItems.Rows.Clear()
        Opt.Options.SaveForm(Me)
        FrmCard.Start()
        FrmCard.Show()
        Hide()
    End Sub
    ''' <summary>
    ''' Does the same teardown as GotoFormCard but opens the check-in receipt form, and neither
    ''' saves the form settings nor starts the card form.
    ''' </summary>
    Public Sub GotoFormReceipt()
        MyState = States.Inactive
        FrmNet.BarcodeDupesOkay = False
        dgvItems.Rows.Clear()
        frmPrintCheckInReceipt.Show()
        Hide()
    End Sub

    ''' <summary>
    ''' Collects keyboard input into Entry. SuppressKeyPress keeps each key from also reaching the
    ''' focused control.
    ''' </summary>
    Private Sub FrmStep1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        btnSend.Focus()
        Dim keyCode As Double = e.KeyValue
        Select Case keyCode
            ' End terminates the whole application.
            Case Keys.Escape '27
                End
            Case Keys.Enter '13
                If Entry <> "" Then FrmNet.InsertBarcode(Entry) : Entry = ""
            Case Keys.Back ' 8
                If Len(Entry) > 0 Then
                    Entry = Mid(Entry, 1, Len(Entry) - 1)
                End If
            Case Keys.ShiftKey, Keys.ControlKey, Keys.Menu ' modifier keys add nothing
            ' Numpad codes 96 to 105 minus 48 give the digit characters; for example NumPad5 (101)
            ' becomes "5".
            Case Keys.NumPad0 To Keys.NumPad9 : Entry &= Chr(keyCode - 48)
            Case Else
                ' Other keys are appended by key code, so letters arrive in upper case; for
                ' example Keys.A (65) gives "A".
                Entry &= Chr(keyCode)
        End Select
        e.Handled = True
        e.SuppressKeyPress = True
    End Sub

    ''' <summary>
    ''' Prepares a new session. It restores the saved form settings, places btnSend just past the
    ''' right edge, allows duplicate barcodes, and resets the timeout, the typed entry and the
    ''' receipt count before accepting items.
    ''' </summary>
    Public Sub Start()
        Opt.Options.GetForm(Me)
        btnSend.Left = Width + 5
        Entry = ""
        PatronTimeElapsed = 0
        FrmNet.BarcodeDupesOkay = True
        MyState = States.WaitingItem
        DisplayPrompts()
        ReceiptItemCount = 0
    End Sub

    Private Sub DisplayPrompts()
        lblPrompt.Text = "Check-In Items"
        lblPrompt.ForeColor = Color.White
        lblInfo.Text = "Please scan items being checked in."
        lblInfo.ForeColor = Color.White
    End Sub

    Private Sub FrmItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim VideoFileName As String = MediaFolder & "ScanItems.wmv"
        btnSend.Left = Width + 5

        ' In full-screen mode the cursor is hidden unless the DisplayMouse option is set.
        If FlagFullScreen Then
            If Not Opt.Options.DisplayMouse Then Cursor.Hide()
            FullScreen()
        End If
    End Sub

    Private Sub BtnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        If Entry <> "" Then
            FrmNet.InsertBarcode(Entry)
            Entry = ""
        End If
    End Sub

    Private Sub FullScreen()
        WindowState = FormWindowState.Maximized
        ControlBox = False
        FormBorderStyle = FormBorderStyle.None
    End Sub

    ' ########################################


    Public Sub RequestItemInfo(ByVal bar As String)
        ' Sends a SIP2 item information (17) request for bar, stores bar in AB, resets the timeout
        ' and moves straight to WaitingSIPinfo, so the reply is handled by the same branch as a
        ' check-in reply.
        If Mid(bar, 1, 2) = "99" And Opt.Options.ILS = Opt.Options.ILStypes.None Then Fake = bar
        PatronTimeElapsed = 0
        AB = bar
        Dim outstring As String = "17"
        outstring &= FrmNet.SipFixDate(Now)
        outstring &= "AO" & AO & delimiter
        outstring &= "AB" & AB & delimiter
        outstring &= "AC" & AC & delimiter
        FrmNet.SIPsend(outstring, False)
        MyState = States.WaitingSIPinfo
    End Sub

    ' ########################################


    Private Sub BtnDone_Click(sender As Object, e As EventArgs) Handles btnDone.Click
        ' When items were recorded, the receipt option decides the next step. UserDecides opens
        ' the receipt form, Yes plays a sound and prints in the background before returning to the
        ' card form, and No returns directly; with no items the form returns to the card form at
        ' once.
        If ReceiptItemCount > 0 Then
            Select Case Opt.Options.ReceiptOption_CI
                Case Opt.Options.ReceiptOptions.UserDecides
                    GotoFormReceipt()
                Case Opt.Options.ReceiptOptions.Yes
                    Sound(LangID, "050_take")
                    PrintCheckInReceipt.PrintInBackground()
                    GotoFormCard()
                Case Opt.Options.ReceiptOptions.No
                    GotoFormCard()
            End Select
        Else
            GotoFormCard()
        End If
    End Sub

    Private Sub FrmItems_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        NormalTextColor = Color.White
    End Sub

    Private Sub TmrBarcode_Tick(sender As Object, e As EventArgs) Handles tmrBarcode.Tick
        If MyState = States.Inactive Then Exit Sub
        Dim bar As String = FrmNet.BarCodeRead()
        count += 1
        If count > 10 Then
            count = 0
            FrmNet.BarcodeReset()
        End If
        If bar = "" Then Exit Sub
        FrmNet.BarcodeReset()
        ' A ",F" or ",R" suffix sets the scan direction and is cut off, so "12345,R" becomes
        ' "12345" read in Reverse. No suffix gives Unknown, which never triggers the upside-down
        ' check.
        If InStr(bar, ",F") Then
            BarDirection = Opt.Options.BarcodeDirectionTypes.Forward
            bar = Mid(bar, 1, InStr(bar, ",F") - 1)
        ElseIf InStr(bar, ",R") Then
            BarDirection = Opt.Options.BarcodeDirectionTypes.Reverse
            bar = Mid(bar, 1, InStr(bar, ",R") - 1)
        Else
            BarDirection = Opt.Options.BarcodeDirectionTypes.Unknown
        End If
        ListViewBarcode(bar, BarDirection)
    End Sub

    ' ########################################

    Public Sub ListViewBarcode(ByVal bartext As String, ByVal bardir As Integer)
        ' A barcode already in the grid and not Dead only refreshes its scan time. If its
        ' direction changed, the row is reset to unanswered and not Done, so the response timer
        ' requests it again. Otherwise a new row with a fresh LviData is appended.
        Dim r As DataGridViewRow
        For i As Integer = 0 To dgvItems.Rows.Count - 1
            r = dgvItems.Rows(i)
            If r.Cells(DgvColumns.ItemID).Value = bartext And r.Tag.Dead = False Then
                r.Tag.scantime = Now
                If r.Tag.bardir <> bardir Then
                    r.Tag.bardir = bardir
                    r.Tag.Done = False
                    r.Tag.GotInfo = False
                    r.Tag.HasError = False
                    r.Tag.Firstscan = Now
                    r.Cells(DgvColumns.Status).Value = ""
                    NewItemAdded = True
                End If
                Exit Sub
            End If
        Next
        Dim rowidx As Integer = dgvItems.RowCount
        dgvItems.Rows.Insert(rowidx, 1)
        r = dgvItems.Rows.Item(rowidx)
        r.Tag = New LviData(bartext) With {.Bardir = bardir}
        r.Cells(DgvColumns.ItemID).Value = bartext
        r.Cells(DgvColumns.Location).Value = ""
        r.Cells(DgvColumns.Title).Value = ""
        r.Cells(DgvColumns.Status).Value = ""
        r.Cells(DgvColumns.Message).Value = ""

    End Sub

    Private Sub TmrRemoved_Tick(sender As Object, e As EventArgs) Handles tmrRemoved.Tick
        ' On Error Resume Next makes a failing row check continue with the next statement instead
        ' of ending the tick.
        On Error Resume Next
        Dim r As DataGridViewRow
        For Each r In dgvItems.Rows
            ' At most one row is marked Done per tick: the first one found that is not yet Done
            ' and whose first scan is more than 30 seconds old.
            If r.Tag.Firstscan < Now.AddSeconds(-30) AndAlso Not r.Tag.done Then
                ' A Done row drops out of both the request loop and the batch check in the
                ' response timer.
                r.Tag.done = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The first close request is cancelled and becomes a return to the card form; the static sflag
    ''' lets every later close proceed.
    ''' </summary>
    Private Sub FrmCheckIn_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Static sflag As Boolean = False
        If sflag Then Exit Sub
        sflag = True
        GotoFormCard()
        e.Cancel = True
    End Sub

End Class
