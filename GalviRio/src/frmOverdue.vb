''' <summary>
''' Shows a patron's fee total and a grid of charged and fined items, then fills in missing item
''' details over the SIP2 link. Init resets the form's state and starts the screen timeout. When
''' fine details are enabled, ShowFeeItems lists charged items and starts tmrGetItemInfo. Its tick
''' runs a state machine held in CurrentTask: it looks up each untitled row, then requests overdue
''' items, then fine items, sending one request and waiting for frmNet.SIPreplyReady or NetTimeLimit
''' before the next. Leaving the form stops both timers, then opens the card screen, starts checkout
''' or resumes checkout, depending on the flag given to Init.
''' </summary>
Public Class frmOverdue

    Private Entry As String = ""
    ''' <summary>
    ''' Measured in seconds, because TmrTimeout_Tick adds Interval/1000 to TimeElapsed on each tick.
    ''' </summary>
    Public ScreenTimeOut As Double = 90
    ''' <summary>
    ''' Set by the continue button and read by TmrGetItemInfo_Tick, so navigation can wait until no
    ''' reply is pending.
    ''' </summary>
    Private FlagUserWantsToContinue As Boolean = False
    Public FlagCheckedFineItems As Boolean = False
    ''' <summary>
    ''' Together with FlagCheckedFineItems, this makes sure the overdue request and the fine-items
    ''' request are each sent at most once per Init.
    ''' </summary>
    Private CheckedOverdues As Boolean = False
    Private _AlreadyCheckingOut As Boolean = False

    Private TimeElapsed As Double = 0
    Private CurrentTask As Tasks = Tasks.Inactive
    Private IDtoLookup As String = ""
    ''' <summary>
    ''' Grid row whose item lookup is in progress; the WaitingItemInfo step writes the reply into
    ''' this row.
    ''' </summary>
    Private CurrIndex As Integer = 0
    ''' <summary>
    ''' Milliseconds spent waiting for the current SIP2 reply, compared against NetTimeLimit.
    ''' </summary>
    Private NetElapsed As Double = 0
    Private Const NetTimeLimit As Integer = 6000

    ''' <summary>
    ''' States of the lookup machine in TmrGetItemInfo_Tick; the Waiting states poll for a reply or
    ''' a timeout.
    ''' </summary>
    Public Enum Tasks
        Inactive
        RequestItemInfo
        WaitingItemInfo
        WaitingOverDues
        WaitingFinesInfo
    End Enum

    ''' <summary>
    ''' With fine details shown, the move to checkout is left to the lookup timer, which checks the
    ''' flag only in the Inactive and RequestItemInfo states, so any reply already awaited is
    ''' received first.
    ''' </summary>
    Private Sub BtnContinue_Click(sender As Object, e As EventArgs)
        FlagUserWantsToContinue = True
        If Not Opt.Patron.Options.FineDetails Then
            GotoFormCheckout()
        End If
    End Sub

    ''' <summary>
    ''' Returns to an ongoing checkout when Init was given True, otherwise goes back to the card
    ''' screen.
    ''' </summary>
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        If _AlreadyCheckingOut Then
            GotoResumeCheckout()
        Else
            GotoFormCard()
        End If
    End Sub

    Public Sub GotoResumeCheckout()
        TimersStopForScreenExit()
        FrmCheckOut.ResumeFromDialog()
        FrmCheckOut.Focus()
        FrmCheckOut.Show()
        Me.Hide()
        FrmCheckOut.Show()
    End Sub

    Public Sub GotoFormCard()
        TimersStopForScreenExit()
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
        frmCard.Show()
    End Sub

    Public Sub GotoFormCheckout()
        TimersStopForScreenExit()
        FrmCheckOut.Start()
        FrmCheckOut.Focus()
        FrmCheckOut.Show()
        Me.Hide()
        FrmCheckOut.Show()
    End Sub

    ''' <summary>
    ''' Both timers stop so no tick can navigate or send requests while the form is hidden.
    ''' CurrentTask is left as it is until ShowFeeItems sets it again.
    ''' </summary>
    Private Sub TimersStopForScreenExit()
        tmrTimeout.Enabled = False
        TimeElapsed = 0
        tmrGetItemInfo.Enabled = False
    End Sub


    ''' <summary>
    ''' Expects Patron to be loaded already, since it reads Patron.FeeAmount and the item lists.
    ''' </summary>
    Public Sub Init(AlreadyCheckingOut As Boolean)
        _AlreadyCheckingOut = AlreadyCheckingOut
        FlagUserWantsToContinue = False
        dgv.Rows.Clear()
        ' The receipt count is zeroed only for a fresh visit, so items already checked out stay
        ' counted when resuming.
        If Not AlreadyCheckingOut Then
            ReceiptItemCount = 0
        End If
        CheckedOverdues = False
        FlagCheckedFineItems = False
        ScreenTimeOut = 90
        TimeElapsed = 0
        tmrTimeout.Enabled = True
        frmCreditCardMagtek._Dataready = False
        ' For example, a FeeAmount of 12.5 is shown as "$12.50".
        txtTotal.Text = Format(Patron.FeeAmount, "$0.00")
        If Opt.Patron.Options.FineDetails Then
            grpDetails.Visible = True
            ' Fills the grid and starts the lookup state machine.
            ShowFeeItems()
        Else
            grpDetails.Visible = False
        End If
        ' The error sound plays only on a fresh visit, not when returning from checkout.
        If Not _AlreadyCheckingOut Then
            Language.Sound(Language.LangID, "008_error")
        End If
    End Sub

    ''' <summary>
    ''' Appends fine items after the existing rows, skipping any id already in column 0. Columns
    ''' hold id, title, price and type.
    ''' </summary>
    Public Sub ShowFines()
        Dim NextRow As Integer = dgv.RowCount
        For i = 0 To Patron.FineItems.Count - 1
            With Patron.FineItems(i)
                If Not ItemAlreadyShowing(.id) Then
                    dgv.Rows.Insert(NextRow, 1)
                    dgv.Rows(NextRow).Cells(0).Value = .id
                    dgv.Rows(NextRow).Cells(1).Value = .title
                    dgv.Rows(NextRow).Cells(2).Value = .price
                    dgv.Rows(NextRow).Cells(3).Value = .type
                    NextRow += 1
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Linear scan of column 0, so filling n rows costs about n squared comparisons.
    ''' </summary>
    Public Function ItemAlreadyShowing(id As String) As Boolean
        Dim ReturnVal As Boolean = False
        For i = 0 To dgv.RowCount - 1
            Dim theid As String = CStr(dgv.Rows(i).Cells(0).Value)
            If id = theid Then
                ReturnVal = True
                Exit For
            End If
        Next
        Return ReturnVal
    End Function

    ''' <summary>
    ''' Adds charged items whose ids are not yet listed, with the due date in column 2. Any row left
    ''' without a title is picked up by the next RequestItemInfo step, which this method schedules.
    ''' </summary>
    Public Sub ShowFeeItems()
        Dim NextRow As Integer = dgv.RowCount
        For i = 0 To Patron.ChargedItems.Count - 1
            With Patron.ChargedItems(i)
                If Not ItemAlreadyShowing(.id) Then
                    dgv.Rows.Insert(NextRow, 1)
                    dgv.Rows(NextRow).Cells(0).Value = .id
                    dgv.Rows(NextRow).Cells(1).Value = .title
                    dgv.Rows(NextRow).Cells(2).Value = .duedate
                    NextRow += 1
                End If
            End With
        Next
        grpDetails.Visible = True
        tmrGetItemInfo.Enabled = True
        CurrentTask = Tasks.RequestItemInfo
    End Sub

    Public Sub Demo()
    End Sub

    ''' <summary>
    ''' The limit is checked before the time is added, so with a 1000 ms interval and the 90 second
    ''' default the move happens on the 91st tick.
    ''' </summary>
    Private Sub TmrTimeout_Tick(sender As Object, e As EventArgs) Handles tmrTimeout.Tick
        If TimeElapsed >= ScreenTimeOut Then
            GotoFormCard()
            tmrTimeout.Enabled = False
        End If
        TimeElapsed += (tmrTimeout.Interval / 1000)
    End Sub


    ''' <summary>
    ''' Replaces the shared item list with one pseudo-item carrying the fee total, e.g. 12.5 becomes
    ''' price "12.50" (no dollar sign, unlike the on-screen total).
    ''' </summary>
    Public Sub AddFineToItemList()
        GalviRio.sip.item.item.currentitemlist.Clear()
        Dim temp As New GalviRio.sip.item.item.Sip2item
        temp.id = "BV"
        temp.title = "Existing Fines/Fees Amount"
        temp.price = Format(Patron.FeeAmount, "0.00")
        GalviRio.sip.item.item.currentitemlist.Add(temp)
    End Sub

    Private Sub TmrGetItemInfo_Tick(sender As Object, e As EventArgs) Handles tmrGetItemInfo.Tick
        Select Case CurrentTask
            Case Tasks.Inactive
                If FlagUserWantsToContinue Then
                    GotoFormCheckout()
                End If
            ' When the user has chosen to continue, the form leaves before any new request is
            ' sent.
            Case Tasks.RequestItemInfo
                If FlagUserWantsToContinue Then
                    GotoFormCheckout()
                    Exit Sub
                End If
                IDtoLookup = ""
                ' The first row with an empty title (column 1) is the next lookup. Timed-out rows
                ' get "---", so they are not retried forever.
                For i = 0 To dgv.RowCount - 1
                    Dim itemid As String = CStr(dgv.Rows(i).Cells(0).Value)
                    If CStr(dgv.Rows(i).Cells(1).Value) = "" Then
                        IDtoLookup = itemid
                        CurrIndex = i
                        Exit For
                    End If
                Next
                ' Once every row has a title, the overdue request is sent, then the fine-items
                ' request, then the machine goes Inactive.
                If IDtoLookup = "" Then
                    If Not CheckedOverdues Then
                        CheckedOverdues = True
                        RequestPatronOverDueInfo()
                        CurrentTask = Tasks.WaitingOverDues
                    ElseIf Not FlagCheckedFineItems Then
                        FlagCheckedFineItems = True
                        RequestPatronInfoWithFineItems()
                        CurrentTask = Tasks.WaitingFinesInfo
                    Else
                        CurrentTask = Tasks.Inactive
                    End If
                Else
                    RequestItemInfo(IDtoLookup)
                    CurrentTask = Tasks.WaitingItemInfo
                End If
            Case Tasks.WaitingItemInfo
                ' For example, at 100 ms per tick the 61st tick brings this to 6100, which is past
                ' the 6000 limit.
                NetElapsed += tmrGetItemInfo.Interval
                If NetElapsed > NetTimeLimit Then
                    NetElapsed = 0
                    dgv.Rows(CurrIndex).Cells(1).Value = "---"
                    frmDatabase.Logsip2(True)
                    CurrentTask = Tasks.RequestItemInfo
                ElseIf frmNet.SIPreplyReady Then
                    frmNet.SIPreplyReady = False
                    NetElapsed = 0
                    ' The reply is read from the shared current item that frmNet fills.
                    dgv.Rows(CurrIndex).Cells(1).Value = GalviRio.sip.item.item.currentitem.title
                    Dim duedate As String = GalviRio.sip.item.item.currentitem.duedate
                    Dim duestring As String = ""
                    Dim whendue As DateTime
                    ' An unparseable due date shows "?" and leaves the status cell untouched.
                    If DateTime.TryParse(duedate, whendue) Then
                        duestring = Format(whendue, "MM/dd/yy")
                        ' Compared against today's midnight, so an item due any time today is
                        ' "No", while one due yesterday at 23:59 is "Overdue".
                        If whendue.Ticks < Today.Ticks Then
                            dgv.Rows(CurrIndex).Cells(3).Value = "Overdue"
                            dgv.Rows(CurrIndex).Cells(3).Style.ForeColor = Color.Red
                            dgv.Rows(CurrIndex).Cells(3).Style.SelectionForeColor = Color.Red
                        Else
                            dgv.Rows(CurrIndex).Cells(3).Value = "No"
                            dgv.Rows(CurrIndex).Cells(3).Style.ForeColor = Color.Black
                            dgv.Rows(CurrIndex).Cells(3).Style.SelectionForeColor = Color.Black

                        End If

                    Else
                        duestring = "?"
                    End If
                    dgv.Rows(CurrIndex).Cells(2).Value = duestring
                    CurrentTask = Tasks.RequestItemInfo
                    frmDatabase.Logsip2(False)
                End If
            Case Tasks.WaitingOverDues
                NetElapsed += tmrGetItemInfo.Interval
                ' On timeout, CheckedOverdues is already set, so the next RequestItemInfo step
                ' goes on to the fine-items request.
                If NetElapsed > NetTimeLimit Then
                    NetElapsed = 0
                    frmDatabase.Logsip2(True)
                    CurrentTask = Tasks.RequestItemInfo
                ElseIf frmNet.SIPreplyReady Then
                    frmNet.SIPreplyReady = False
                    NetElapsed = 0
                    ' Re-reads ChargedItems, so only ids not already shown are added; their titles
                    ' are then looked up.
                    ShowFeeItems()
                    CurrentTask = Tasks.RequestItemInfo
                    frmDatabase.Logsip2(False)
                End If
            Case Tasks.WaitingFinesInfo
                NetElapsed += tmrGetItemInfo.Interval
                ' On timeout, both patron flags are set, so the following RequestItemInfo step
                ' just goes Inactive.
                If NetElapsed > NetTimeLimit Then
                    NetElapsed = 0
                    frmDatabase.Logsip2(True)
                    CurrentTask = Tasks.RequestItemInfo
                ElseIf frmNet.SIPreplyReady Then
                    frmNet.SIPreplyReady = False
                    NetElapsed = 0
                    ShowFines()
                    CurrentTask = Tasks.Inactive
                    frmDatabase.Logsip2(False)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Builds SIP2 message 17 (item information). It contains the timestamp, then AO, AB (item id),
    ''' AC and, if a password is required, AD with the PIN. Each field ends with delimiter.
    ''' </summary>
    Public Sub RequestItemInfo(itemid As String)
        If Mid(itemid, 1, 2) = "99" And Opt.Options.ILS = Opt.Options.ILStypes.None Then
            Fake = itemid

        End If
        Dim sendout As String = "17"
        sendout += frmNet.SipFixDate(Now())
        sendout += "AO" + AO + delimiter
        sendout += "AB" + itemid + delimiter
        sendout += "AC" + AC + delimiter
        If Opt.Patron.Options.PasswordRequired Then
            sendout += "AD" + Patron.PIN + delimiter
        End If
        frmNet.SIPsend(sendout, False)
    End Sub

    ''' <summary>
    ''' Builds SIP2 message 63 (patron information) asking for overdue items.
    ''' </summary>
    Public Sub RequestPatronOverDueInfo()
        Dim sendout As String = "63"
        sendout += "001"
        sendout += frmNet.SipFixDate(Now)
        ' The ten-character summary field is all spaces except a "Y" at the requested category.
        ' Mid is 1-based, so position 2 is the second character.
        Dim summary As String = Space(10)
        Mid(summary, 2, 1) = "Y" ' show overdue items
        sendout += summary
        sendout += "AO" + AO + delimiter
        sendout += "AA" + AA + delimiter
        If Opt.Patron.Options.PasswordRequired Then
            sendout += "AD" + Patron.PIN + delimiter
        End If
        ' The wait counter is zeroed here so the WaitingOverDues timeout starts from the send.
        NetElapsed = 0
        frmNet.SIPsend(sendout, True)
    End Sub

    Public Sub RequestPatronInfoWithFineItems()
        Dim sendout As String = "63"
        sendout += "001" ' language
        sendout += frmNet.SipFixDate(Now)
        Dim summary As String = Space(10)
        ' Only position 4 is set, so this reply carries fine items alone.
        Mid(summary, 4, 1) = "Y" 'fine items
        sendout += summary
        sendout += "AO" + AO + delimiter
        sendout += "AA" + AA + delimiter
        If Opt.Patron.Options.PasswordRequired Then
            sendout += "AD" + Patron.PIN + delimiter
        End If
        NetElapsed = 0
        frmNet.SIPsend(sendout, True)
    End Sub


    Private Sub BtnFinesScrollup_Click(sender As Object, e As EventArgs) Handles btnFinesScrollup.Click
        If dgv.RowCount <> 0 Then
            Dim current As Integer = dgv.FirstDisplayedScrollingRowIndex
            ' Rows that fit, minus one, so a page keeps one row of overlap. For example, a 400 px
            ' grid with 40 px rows gives 9.
            Dim shown As Integer = CInt((dgv.Height / dgv.RowTemplate.Height) - 1)
            current -= shown
            If current < 0 Then
                current = 0
            End If
            dgv.FirstDisplayedScrollingRowIndex = current
        End If
    End Sub

    Private Sub BtnFinesScrolldown_Click(sender As Object, e As EventArgs) Handles btnFinesScrolldown.Click
        If dgv.RowCount <> 0 Then
            Dim current As Integer = dgv.FirstDisplayedScrollingRowIndex
            Dim shown As Integer = CInt((dgv.Height / dgv.RowTemplate.Height) - 1)
            current += shown
            ' Clamped to the last row, since a larger index would be out of range.
            If current > dgv.Rows.Count - 1 Then
                current = dgv.Rows.Count - 1
            End If
            dgv.FirstDisplayedScrollingRowIndex = current
        End If
    End Sub

    Private Sub FrmFines_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'Send any key to another component
        btnSend.Focus()
        Select Case e.KeyValue
            ' Escape ends the whole application, not just this form.
            Case Keys.Escape
                End 'escape
            Case Keys.Enter
                If Entry <> "" Then
                    MsgBox(Entry)
                    Entry = ""
                End If
            Case Keys.Back
                If Len(Entry) > 0 Then
                    Entry = Mid(Entry, 1, Len(Entry) - 1)
                End If
            ' Numpad key codes run from 96 to 105. Subtracting 48 gives the character codes for
            ' "0" to "9".
            Case Keys.NumPad0 To Keys.NumPad9 : Entry &= Chr(e.KeyValue - 48)
            Case Else
                Dim keyChar As String
                keyChar = Chr(e.KeyValue)
                ' Other keys are added by their key code as a character, with non-printable
                ' results removed.
                keyChar = frmNet.RemoveNonPrintable(keyChar)
                Entry &= keyChar
        End Select
        ' The key is marked handled and its press suppressed so it does not reach other controls.
        e.Handled = True
        e.SuppressKeyPress = True
    End Sub

    Private Sub FrmFines_Load(sender As Object, e As EventArgs) Handles Me.Load
        If FlagFullScreen Then
            If Opt.Options.DisplayMouse = False Then
                System.Windows.Forms.Cursor.Hide()
            End If
            FullScreen(Me)
        End If
        ' Placed 5 px beyond the right edge so it can hold focus without being seen.
        btnSend.Left = Me.Width + 5
    End Sub


    ''' <summary>
    ''' Clears any text typed so far.
    ''' </summary>
    Private Sub BtnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        If Entry <> "" Then
            Entry = ""
        End If
    End Sub
End Class
