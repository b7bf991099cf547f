''' <summary>
''' Shows a patron's charged items and fines in a grid and fills in missing titles and due dates
''' over SIP by polling, one request at a time, from a timer-driven state machine. Init resets the
''' screen and starts the inactivity timeout, and ShowFeeItems lists Patron.ChargedItems and arms
''' tmrGetItemInfo. Each tick of that timer looks up the first row with no title, sends an item
''' request and waits for frmNet.SIPreplyReady or NetTimeLimit. When no untitled rows remain, it
''' sends one overdue request, then one fine-item request, then goes idle. Leaving through
''' GotoFormCard or GotoFormCheckout stops both timers.
''' </summary>
Public Class frmCancelCheckout
    ''' <summary>
    ''' Measured in seconds, because TmrTimeout_Tick adds the timer interval divided by 1000 to
    ''' TimeElapsed.
    ''' </summary>
    Public ScreenTimeOut As Double = 90
    ''' <summary>
    ''' Set when the fine-item request is sent and cleared by Init. Because it is Public, a caller
    ''' can set it beforehand to skip that request.
    ''' </summary>
    Public FlagCheckedFineItems As Boolean = False  'when true, don't request for fines
    Private CheckedOverdues As Boolean = False  'get the overdues only 1 time
    Private TimeElapsed As Double = 0
    Private CurrentTask As Tasks = Tasks.Inactive
    ''' <summary>
    ''' Holds the item ID of the current lookup, and CurrIndex holds its grid row, which is where
    ''' the reply's title and due date are written.
    ''' </summary>
    Private IDtoLookup As String = ""
    Private CurrIndex As Integer = 0
    ''' <summary>
    ''' Counts milliseconds since the last request. NetTimeLimit gives up after 6000 ms; at a 100 ms
    ''' interval that would be on the 61st waiting tick.
    ''' </summary>
    Private NetElapsed As Double = 0
    Private Const NetTimeLimit As Integer = 6000

    Enum Tasks
        Inactive
        RequestItemInfo
        WaitingItemInfo
        WaitingOverDues
        WaitingFinesInfo
    End Enum

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.GotoFormCard()
    End Sub

    ''' <summary>
    ''' Both timers are stopped first, so no lookup or timeout tick fires while this form is hidden.
    ''' </summary>
    Sub GotoFormCard()
        TimersStopForScreenExit()
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
        frmCard.Show()
    End Sub

    Sub GotoFormCheckout()
        TimersStopForScreenExit()
        FrmCheckOut.Start()
        FrmCheckOut.Focus()
        FrmCheckOut.Show()
        Me.Hide()
        FrmCheckOut.Show()
    End Sub

    Private Sub TimersStopForScreenExit()
        tmrTimeout.Enabled = False
        TimeElapsed = 0
        tmrGetItemInfo.Enabled = False
    End Sub

    ''' <summary>
    ''' Must run each time the screen is entered, because it clears the rows and both request flags
    ''' so that a new patron gets fresh overdue and fine requests.
    ''' </summary>
    Sub Init()
        dgv.Rows.Clear()
        ReceiptItemCount = 0
        CheckedOverdues = False
        FlagCheckedFineItems = False
        ' When coins are disabled, the button gets longer text and a 24-point font.
        If Opt.Payment.CoinEnabled Then
            btnExit.Text = "Exit"
        Else
            btnExit.Text = "Exit and Pay Now"
            Dim f As New Font("Microsoft Sans Serif", 24)
            btnExit.Font = f
        End If
        ScreenTimeOut = 90
        TimeElapsed = 0
        tmrTimeout.Enabled = True

        frmCreditCardMagtek._Dataready = False
        ' When fine details are off, ShowFeeItems is never called, so tmrGetItemInfo stays off and
        ' no SIP lookups run.
        If Opt.Patron.Options.FineDetails Then
            grpDetails.Visible = True
            ShowFeeItems()
        Else
            grpDetails.Visible = False
        End If
        Language.Sound(Language.LangID, "059_fee")

    End Sub

    ''' <summary>
    ''' Appends charged items after the existing rows, skipping any ID already in column 0. If the
    ''' grid holds A and ChargedItems is A,B, only B is added, at row 1. Title and due date come
    ''' from Patron at first; empty titles are later filled by the tick machine.
    ''' </summary>
    Sub ShowFeeItems()
        Dim ndx As Integer = dgv.RowCount
        For i = 0 To Patron.ChargedItems.Count - 1
            Dim feeitem = Patron.ChargedItems(i)
            If dgv.Rows.Cast(Of DataGridViewRow).Any(Function(row) CStr(row.Cells(0).Value) = feeitem.id) Then Continue For
            dgv.Rows.Insert(ndx, 1)
            dgv.Rows(ndx).Cells(0).Value = feeitem.id
            dgv.Rows(ndx).Cells(1).Value = feeitem.title
            dgv.Rows(ndx).Cells(2).Value = feeitem.duedate
            ndx += 1
        Next

        grpDetails.Visible = True
        tmrGetItemInfo.Enabled = True
        CurrentTask = Tasks.RequestItemInfo
    End Sub

    Private Sub TmrTimeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimeout.Tick
        ' The check comes before the increment. With a 1000 ms interval, TimeElapsed reaches 90
        ' after 90 ticks, so the switch happens on the 91st tick.
        If TimeElapsed >= ScreenTimeOut Then
            GotoFormCard()
            tmrTimeout.Enabled = False
        End If
        TimeElapsed += tmrTimeout.Interval / 1000
    End Sub

    ''' <summary>
    ''' Replaces the whole current item list with one entry carrying Patron.FeeAmount as a
    ''' two-decimal string, so 3.5 becomes "3.50".
    ''' </summary>
    Sub AddFineToItemList()
        sip.item.item.currentitemlist.Clear()
        Dim fine As New sip.item.item.Sip2item
        fine.id = "BV"
        fine.title = "Existing Fines/Fees Amount"
        fine.price = Format(Patron.FeeAmount, "0.00")
        sip.item.item.currentitemlist.Add(fine)
    End Sub

    Private Sub TmrGetItemInfo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrGetItemInfo.Tick
        Select Case CurrentTask
            Case Tasks.RequestItemInfo
                IDtoLookup = ""
                Dim rowTitle As String
                Dim rowItemID As String
                ' Takes the first row whose title is empty. Rows whose lookups timed out get
                ' "---", so they are not picked again.
                For row = 0 To dgv.RowCount - 1
                    rowItemID = dgv.Rows(row).Cells(0).Value
                    rowTitle = dgv.Rows(row).Cells(1).Value
                    If rowTitle = "" Then
                        IDtoLookup = rowItemID
                        CurrIndex = row
                        Exit For
                    End If
                Next

                ' Once every row has a title, the overdue request goes out once, then the fine
                ' request once. When both flags are set, the machine stops.
                If IDtoLookup = "" Then
                    If CheckedOverdues = False Then
                        CheckedOverdues = True
                        RequestPatronOverDueInfo()
                        CurrentTask = Tasks.WaitingOverDues
                        Exit Sub
                    ElseIf FlagCheckedFineItems = False Then
                        FlagCheckedFineItems = True
                        RequestPatronInfoWithFineItems()
                        CurrentTask = Tasks.WaitingFinesInfo
                        Exit Sub
                    Else
                        CurrentTask = Tasks.Inactive
                        Exit Sub
                    End If
                End If
                RequestItemInfo(IDtoLookup)
                CurrentTask = Tasks.WaitingItemInfo
            Case Tasks.WaitingItemInfo
                NetElapsed += tmrGetItemInfo.Interval
                ' On timeout, the row is marked "---" and the machine returns to scanning, so one
                ' unanswered item cannot stall the others.
                If NetElapsed > NetTimeLimit Then
                    NetElapsed = 0
                    dgv.Rows(CurrIndex).Cells(1).Value = "---"
                    frmDatabase.Logsip2(True)
                    CurrentTask = Tasks.RequestItemInfo
                    Exit Sub
                End If

                ' The flag is cleared here, so each reply is consumed only once.
                If frmNet.SIPreplyReady = False Then Exit Sub
                frmNet.SIPreplyReady = False
                NetElapsed = 0
                Dim title As String = ""
                title = sip.item.item.currentitem.title
                dgv.Rows(CurrIndex).Cells(1).Value = title

                Dim sdate As String = sip.item.item.currentitem.duedate
                Dim btemp As New DateTime
                Dim duedate As String = ""
                If DateTime.TryParse(sdate, btemp) Then
                    duedate = Format(btemp, "MM/dd/yy")
                    ' Today is midnight, so an item due earlier today counts as not overdue, while
                    ' one due yesterday is "Overdue" in red.
                    If btemp.Ticks < Today.Ticks Then
                        dgv.Rows(CurrIndex).Cells(3).Value = "Overdue"
                        dgv.Rows(CurrIndex).Cells(3).Style().ForeColor = Color.Red
                        dgv.Rows(CurrIndex).Cells(3).Style().SelectionForeColor = Color.Red
                    Else
                        dgv.Rows(CurrIndex).Cells(3).Value = "No"
                        dgv.Rows(CurrIndex).Cells(3).Style().ForeColor = Color.Black
                        dgv.Rows(CurrIndex).Cells(3).Style().SelectionForeColor = Color.Black
                    End If
                Else
                    ' An unparseable date shows "?" and leaves column 3 unchanged.
                    duedate = "?"
                End If

                dgv.Rows(CurrIndex).Cells(2).Value = duedate
                CurrentTask = Tasks.RequestItemInfo
                frmDatabase.Logsip2(False)
            Case Tasks.WaitingOverDues
                NetElapsed += tmrGetItemInfo.Interval
                ' A timeout returns to RequestItemInfo. CheckedOverdues is already true, so the
                ' next step is the fine request rather than a retry.
                If NetElapsed > NetTimeLimit Then
                    NetElapsed = 0
                    frmDatabase.Logsip2(True)
                    CurrentTask = Tasks.RequestItemInfo
                    Exit Sub
                End If

                If frmNet.SIPreplyReady = False Then Exit Sub
                frmNet.SIPreplyReady = False
                NetElapsed = 0
                ' ShowFeeItems appends the Patron.ChargedItems not yet listed and restarts title
                ' lookups for those rows.
                ShowFeeItems()
                CurrentTask = Tasks.RequestItemInfo
                frmDatabase.Logsip2(False)
            Case Tasks.WaitingFinesInfo
                NetElapsed += tmrGetItemInfo.Interval
                ' After a timeout, both flags are set, so the next scan goes idle unless a row
                ' still lacks a title.
                If NetElapsed > NetTimeLimit Then
                    NetElapsed = 0
                    frmDatabase.Logsip2(True)
                    CurrentTask = Tasks.RequestItemInfo
                    Exit Sub
                End If

                If frmNet.SIPreplyReady Then
                    frmNet.SIPreplyReady = False
                    NetElapsed = 0
                    ShowFines()
                    CurrentTask = Tasks.Inactive
                    frmDatabase.Logsip2(False)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Unlike ShowFeeItems, this does not skip duplicates. It puts price in column 2 and type in
    ''' column 3, where fee rows hold the due date and overdue status.
    ''' </summary>
    Sub ShowFines()
        Dim ndx As Integer = dgv.RowCount
        For i = 0 To Patron.FineItems.Count - 1
            Dim fineitem = Patron.FineItems(i)
            dgv.Rows.Insert(ndx, 1)
            dgv.Rows(ndx).Cells(0).Value = fineitem.id
            dgv.Rows(ndx).Cells(1).Value = fineitem.title
            dgv.Rows(ndx).Cells(2).Value = fineitem.price
            dgv.Rows(ndx).Cells(3).Value = fineitem.type
            ndx += 1
        Next
    End Sub

    Sub RequestItemInfo(itemid As String)
        ' An ID beginning with "99" is copied to Fake when no ILS is configured, and the request
        ' is still sent.
        If Mid(itemid, 1, 2) = "99" And Opt.Options.ILS = Opt.Options.ILStypes.None Then
            Fake = itemid
        End If
        Dim req As String = "17"  'get the item information
        req += frmNet.SipFixDate(Now)
        req += "AO" + AO + delimiter
        req += "AB" + itemid + delimiter
        req += "AC" + AC + delimiter
        frmNet.SIPsend(req, False)
    End Sub

    ''' <summary>
    ''' The Mid statement writes "Y" in place at position 2 of the ten-space summary field, so the
    ''' server is asked for overdue item details.
    ''' </summary>
    Sub RequestPatronOverDueInfo()
        Dim req As String = "63"  'Get the patron info, but with overdues specified
        req += "001" 'language'
        req += frmNet.SipFixDate(Now) 'transaction time'
        Dim spaces As String = Space(10)  ' summary
        Mid(spaces, 2, 1) = "Y" 'overdue status
        req += spaces
        req += "AO" + AO + delimiter
        req += "AA" + AA + delimiter
        req += "AD" + "PATRON_PASSWORD" + delimiter 'borrower password
        NetElapsed = 0
        frmNet.SIPsend(req, True)
    End Sub

    Sub RequestPatronInfoWithFineItems()
        Dim req As String = "63"  'Get the patron info, but with fine items specified
        req += "001" 'language'
        req += frmNet.SipFixDate(Now) 'transaction time'
        Dim spaces As String = Space(10)  'summary
        ' Here position 4 gets the "Y", which selects fee items instead of overdues.
        Mid(spaces, 4, 1) = "Y" 'fee status
        req += spaces
        req += "AO" + AO + delimiter
        req += "AA" + AA + delimiter
        req += "AD" + "PATRON_PASSWORD" + delimiter 'borrower password
        NetElapsed = 0
        frmNet.SIPsend(req, True)
    End Sub

    Private Sub BtnFinesScrollup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If dgv.RowCount = 0 Then Exit Sub
        Dim ndx As Integer = dgv.FirstDisplayedScrollingRowIndex
        ' Page size is the number of visible rows minus one. A 400-pixel grid with 40-pixel rows
        ' gives 9, so each click moves 9 rows up, stopping at row 0.
        Dim numberofrowsdisplayed As Integer = dgv.Height() / dgv.RowTemplate.Height - 1
        ndx -= numberofrowsdisplayed
        If ndx < 0 Then ndx = 0
        dgv.FirstDisplayedScrollingRowIndex = ndx
    End Sub

    Private Sub BtnFinesScrolldown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If dgv.RowCount = 0 Then Exit Sub
        Dim ndx As Integer = dgv.FirstDisplayedScrollingRowIndex
        Dim numberofrowsdisplayed As Integer = dgv.Height() / dgv.RowTemplate.Height - 1
        ndx += numberofrowsdisplayed
        ' Clamped to the last row, so a click near the end stops there instead of going out of
        ' range.
        If ndx > dgv.Rows.Count - 1 Then ndx = dgv.Rows.Count - 1
        dgv.FirstDisplayedScrollingRowIndex = ndx
    End Sub

End Class
