' Runs the cash payment screen. Start lists the patron's items, totals media fees and fines, and
' starts timers that poll the coin acceptor through frmCoin. TmrUpdate_Tick compares the money
' deposited with AmountDue; once it is covered, it debits the amount, adds payment rows to
' currentitemlist and calls Done. Done compares TotalPayment with MediaFeeTotal to decide whether
' to print a receipt and whether to apply the surplus to the patron account by web service or by
' SIP message, then picks the next screen. The SIP path is asynchronous: SipFeePaid sends,
' TmrSipFeePaidResponse_Tick waits for a reply or a timeout, and Done_Part2 finishes the work.
Imports GalviRio.sip.item.item
Public Class FrmPayCash

    Public ScreenTimeOut As Double = 60.0 ' timer can be updated on screen, may not reflect this source.
    Public AmountDue As Decimal = 0
    Private FinesAmount As Decimal = 0
    Private MediaFeeTotal As Decimal = 0
    Private flagGotoCheckOut As Boolean = False
    Private flagEarlyExit As Boolean = False
    Private flagPrintReceipt As Boolean = False
    Public flagCameFromCheckout As Boolean = False
    Private TimeElapsed As Double = 0
    ''' <summary>
    ''' Double, like PaidSoFar, so comparisons with the Decimal fee totals go through CDbl.
    ''' </summary>
    Private StillNeeded As Double = 0
    ''' <summary>
    ''' Deposited coins plus TestDeposited, refreshed on each TmrUpdate tick and reset to zero by
    ''' TimersInitialize.
    ''' </summary>
    Private PaidSoFar As Double = 0
    Public TestPayment As Boolean = False
    Public TestPartialPayment As Boolean = False
    Public TestPartialPaymentAmount As Decimal = 0
    Private TestDeposited As Decimal = 0 ' what FrmTestCard's payment buttons stand for, as coins held
    Private tmrUpdateBusy As Boolean = False
    Private TotalPayment As Decimal = 0
    Private VideoPlayAgain As Boolean = False
    Private FeePaidAmount As Decimal
    ''' <summary>
    ''' Set only while a SIP fee reply is awaited; the response timer ignores its ticks otherwise.
    ''' </summary>
    Private ExpectingFeeReply As Boolean = False
    Private NetElapsed As Double = 0
    ''' <summary>
    ''' Milliseconds, compared against the sum of tmrSipFeePaidResponse intervals.
    ''' </summary>
    Const NetTimeLimit = 6000

    Private Sub ClearFlags()
        flagGotoCheckOut = False
        flagEarlyExit = False
        flagPrintReceipt = False
        flagCameFromCheckout = False
    End Sub
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub BtnYes_Click(sender As Object, e As EventArgs)
        GotoFormCheckout()
    End Sub
    ''' <summary>
    ''' Both buttons share this handler; the sender decides whether the next screen is checkout or
    ''' the card screen.
    ''' </summary>
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click, btnCheckOut.Click
        tmrUpdate.Enabled = False
        tmrTimeout.Enabled = False

        If sender Is btnCheckOut Then
            flagGotoCheckOut = True
        Else
            flagCameFromCheckout = True
        End If
        ' If less than the media fees has been deposited, the patron must confirm leaving. Yes
        ' plays a siren and exits anyway; any other answer resets the timeout and resumes polling.
        If PaidSoFar < CDbl(MediaFeeTotal) Then ' check that minimum payment was made
            Dim form As New frmMinimumPayment()
            form.txtMinimum.Text = Format(MediaFeeTotal, "$ 0.00")
            form.ShowDialog()
            If form.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                Refresh()
                Sound("", "siren")
                Threading.Thread.Sleep(1200) ' allow siren to play
            Else
                TimeElapsed = 0
                tmrUpdate.Enabled = True
                tmrTimeout.Enabled = True
                Return
            End If
        End If
        UserExit()
    End Sub
    Public Sub UserExit()
        ' ----------------- user exit - refund all
        If frmCoin("paycash 1") + TestDeposited <> 0 Then ' refund all
            Dim RefundAmount As Decimal = frmCoin("paycash 2") + TestDeposited
            If frmCoin.Debit(CDec(frmCoin("paycash 3")), MediaFeeTotal, False) Then
                flagPrintReceipt = True
                RecordPayment("Cash Paid", RefundAmount)
            End If
        End If
        Done()
    End Sub

    Public Sub CheckOutCompleteMoneyOnHand()
        ' called by payments forms is the patron pays the full amount prompted - without using the coin acceptor.
        Dim RefundAmount As Decimal = 0
        ' Debits the smaller of the patron's fee and the money held. For example, a fee of 4.00
        ' with 5.00 held debits 4.00, and a fee of 6.00 with 5.00 held debits 5.00. If the debit
        ' fails, the method returns and the screen stays open.
        If frmCoin("paycash 4") > 0 AndAlso Patron.FeeAmount > 0 Then
            If Patron.FeeAmount < frmCoin("paycash 5") Then
                RefundAmount = Patron.FeeAmount
            Else
                RefundAmount = frmCoin("paycash 6")
            End If
            If Not frmCoin.Debit(RefundAmount, 0, False) Then Return
            RecordPayment("Cash Paid", RefundAmount)
        End If
        flagPrintReceipt = True
        ' Zeroing MediaFeeTotal makes Done treat the whole payment as surplus for the account.
        MediaFeeTotal = 0
        TotalPayment = RefundAmount
        flagCameFromCheckout = True
        Done()
    End Sub

    Public Sub GotoFormCard()
        TimersStopForScreenExit()
        ' ClearFlags runs before the branch is taken, so the flag is read first and then reset for
        ' the next visit.
        If flagGotoCheckOut Then
            ClearFlags()
            FrmCheckOut.Start()
            FrmCheckOut.Show()
            Me.Hide() ' now hide myself
            FrmCheckOut.Show()
        Else
            ClearFlags()
            frmCard.Start()
            frmCard.Show()
            FrmCheckOut.Hide()
            Me.Hide() ' now hide myself
            frmCard.Show()
        End If
    End Sub
    Public Sub GotoFormCheckout()
        TimersStopForScreenExit()
        FrmCheckOut.Start()
        FrmCheckOut.Show()
        Me.Hide() ' now hide myself
        FrmCheckOut.Show()
    End Sub
    Public Sub Start(fines As Decimal, mediafees As Decimal)
        ' Order matters: Showitems recomputes MediaFeeTotal from currentitemlist, replacing the
        ' mediafees argument, and ShowTotalDue must then run with that recomputed total.
        Opt.Options.GetForm(Me)
        FinesAmount = fines
        MediaFeeTotal = mediafees
        chkPayMediaFeesOnly.Checked = False ' Default to full payment
        ClearFlags()
        Showitems()
        TotalPayment = 0
        ShowTotalDue()

        ScreenTimeOut = 60.0
        Dim videofile As String = ""
        videofile = MediaFolder + "cashonly.wmv"
        Player.URL = videofile
        Player.settings.mute = True
        Player.Ctlcontrols.play()
        ' Also resets PaidSoFar and TestDeposited, so a new visit starts from zero deposited.
        TimersInitialize()
        Show()
        Focus()
        Sound(LangID, "061_payment") ' if enabled, speaks that something is about to be checked out
    End Sub
    Public Sub Showitems()

        ' list all the items in the list with patron.itemlist 
        Dim count As Integer = 0
        MediaFeeTotal = 0
        Dim Indx As Integer

        dgv.Rows.Clear()
        ' Items with id "BV" are listed but left out of the fee total. Val reads the leading
        ' number of each price, so "2.50" adds 2.5 and non-numeric text adds 0.
        For Indx = 0 To currentitemlist.Count - 1
            Dim item As Sip2item = currentitemlist(Indx)

            If item.id <> "BV" Then
                MediaFeeTotal += Val(item.price)
            End If
            dgv.Rows.Insert(count, 1)
            dgv.Rows(count).Cells(0).Value = item.title
            dgv.Rows(count).Cells(1).Value = item.price
            count += 1


        Next

        ' With media fees disabled, the items are still listed, but no minimum row appears and the
        ' checkout button stays available.
        If Not Opt.MediaFees.Enabled Then MediaFeeTotal = 0
        If MediaFeeTotal > 0 Then
            dgv.Rows.Insert(count, 1)
            dgv.Rows(count).Cells(0).Value = "Total Media Fees (Minimum Payment)"
            dgv.Rows(count).Cells(1).Value = Format(MediaFeeTotal, "0.00")
            Dim f As Font = New Font("Microsoft Sans Serif", 8.0F, FontStyle.Bold)

            dgv.Rows(count).Cells(1).Style.Font = f
            count += 1

            txtMinimum.Text = Format(MediaFeeTotal, "$ 0.00")
            txtMinimum.Visible = True
            lblminimum.Visible = True
            ' While a minimum is owed, checkout is hidden here; TmrUpdate_Tick shows it again once
            ' PaidSoFar reaches MediaFeeTotal.
            btnCheckOut.Visible = False
            chkPayMediaFeesOnly.Visible = True
        Else
            txtMinimum.Visible = False
            lblminimum.Visible = False
            btnCheckOut.Visible = True
            chkPayMediaFeesOnly.Visible = False
            chkPayMediaFeesOnly.Checked = False
        End If
    End Sub

    ' nothing below this needs modification

    Private Sub FrmPayCash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If FlagFullScreen Then
            ' hide mouse
            If Not Opt.Options.DisplayMouse Then Cursor.Hide()
            FullScreen()
        Else
            ControlBox = True
            MinimizeBox = True
            MaximizeBox = True
            WindowState = FormWindowState.Normal
        End If
    End Sub
    Private Sub FullScreen()
        If FlagFullScreen Then modGlobals.FullScreen(Me)
    End Sub
    ''' <summary>
    ''' Every route off this screen calls this first, so no timer can fire Done or a SIP check while
    ''' another form is showing.
    ''' </summary>
    Private Sub TimersStopForScreenExit()
        tmrTimeout.Enabled = False
        TimeElapsed = 0
        tmrUpdate.Enabled = False
        tmrSipFeePaidResponse.Enabled = False

        dgv.Rows.Clear()
        Player.Ctlcontrols.stop()
        tmrVideoRepeat.Enabled = False
    End Sub
    Private Sub TimersInitialize()
        TimeElapsed = 0
        tmrTimeout.Enabled = True
        tmrUpdateBusy = False
        TestDeposited = 0
        PaidSoFar = 0
        Player.Ctlcontrols.play()
        tmrUpdate.Enabled = True
        tmrVideoRepeat.Enabled = True
    End Sub
    Private Sub TmrTimeout_Tick(sender As Object, e As EventArgs) Handles tmrTimeout.Tick
        ' in case used previous timer checking method, will leave timer reset intact
        If 0 <> CDbl(frmCoin.AmountRaw("Pay cash timeout")) Then
            TimeElapsed = 0
            System.Convert.ToDouble(frmCoin.AmountRaw("paycash timeout 2"))
        End If
        ' The limit is checked before the increment. With a 1000 ms interval and ScreenTimeOut of
        ' 60, Done runs on the tick after 60 seconds have been counted.
        If TimeElapsed >= ScreenTimeOut Then
            tmrTimeout.Enabled = False
            Done()
        End If
        TimeElapsed += (tmrTimeout.Interval / 1000)
    End Sub

    Private Sub BtnPaynow_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub TmrUpdate_Tick(sender As Object, e As EventArgs) Handles tmrUpdate.Tick
        ' Reentry guard, because Debit and Done can take longer than one tick. Every exit path
        ' must clear tmrUpdateBusy.
        If tmrUpdateBusy Then Return
        tmrUpdateBusy = True
        If PaidSoFar >= CDbl(MediaFeeTotal) Then
            If flagCameFromCheckout Then
                btnCheckOut.Visible = False
            Else
                btnCheckOut.Visible = True
            End If
        Else
            btnCheckOut.Visible = False
        End If
        ' Foney Payment deposits the full amount due, Partial Payment its amount once.
        If TestPayment Then TestDeposited = AmountDue
        If TestPartialPayment Then TestDeposited += TestPartialPaymentAmount
        TestPayment = False
        TestPartialPayment = False
        If frmCoin.Online Or TestDeposited > 0 Then
            lblStatus.Text = "Online"
            PaidSoFar = frmCoin("paycash update") + TestDeposited ' PaidSoFar = paid amount not needed amount
            txtDeposited.Text = Format((PaidSoFar), "$ 0.00")
            txtDeposited.Refresh()
            If PaidSoFar > 0 Then flagPrintReceipt = True
            ' For example, 5.50 due with 6.00 deposited gives StillNeeded of -0.50, which triggers
            ' the debit of the 5.50 due.
            StillNeeded = AmountDue - PaidSoFar
            txtStillNeeded.Text = Format(StillNeeded, "$ 0.00")
            If StillNeeded <= 0 And AmountDue > 0 Then
                ' fees are paid up, do we need to refund?
                ' now debit the difference
                If Not frmCoin.Debit(AmountDue, MediaFeeTotal, False) Then tmrUpdateBusy = False : Return
                Patron.Hasfees = False
                ' Must run before AmountDue is zeroed, because RecordPayment writes AmountDue into
                ' its "Total" row.
                RecordPayment("Cash Paid", AmountDue)
                AmountDue = 0
                PaidByCard = False
                Done()
            End If
        Else
            lblStatus.Text = "Not Available"
            txtDeposited.Text = "N/A"
            txtStillNeeded.Text = "N/A"
        End If
        tmrUpdateBusy = False
    End Sub
    ''' <summary>
    ''' Adds two payment rows per call: a "Total" row with the current AmountDue and a row with this
    ''' amount. The amount also accumulates into TotalPayment, which Done compares with
    ''' MediaFeeTotal.
    ''' </summary>
    Public Sub RecordPayment(description As String, amount As Decimal)
        If amount > 0 Then flagPrintReceipt = True
        TotalPayment += amount
        Dim p1 As New Sip2item With {.title = "Total", .kind = Kinds.payment,
                                     .id = "PMC", .price = Format(AmountDue, "0.00")}
        currentitemlist.Add(p1)
        Dim p2 As New Sip2item With {.title = description, .kind = Kinds.payment,
                                     .id = "PMC", .price = Format(amount, "0.00")}
        currentitemlist.Add(p2)
    End Sub
    Public Sub AddLineToReceipt(description As String, amount As Decimal)
        ' used for errors to and custom receipt messages
        ' if totalpayment <= 0 no change will be given, items added will be joined with next receipt item,
        '  i.e. patron paid, then items added bank statements, overdue fees, paid by card/cash ETC,
        If amount > 0 Then flagPrintReceipt = True
        Dim p1 As New Sip2item With {.title = description, .kind = Kinds.other,
                                     .id = "OT"}
        ' Passing 999 prints the line with an empty price, which the error messages use for
        ' text-only lines.
        If amount = 999 Then p1.price = "" Else p1.price = Format(amount, "0.00")
        currentitemlist.Add(p1)
        ' Done prints a receipt only when this count is above zero; RecordPayment does not raise
        ' it.
        ReceiptItemCount += 1
    End Sub
    Public Sub Done()
        tmrUpdate.Enabled = False

        tmrSipFeePaidResponse.Enabled = True
        ' Example: with fines of 3.50 and media fees of 2.00, paying 5.50 leaves 3.50 to apply to
        ' the account; paying 1.00 takes this early branch.
        If TotalPayment < MediaFeeTotal Then ' no change to give, nothing to apply to fines.
            Sound(LangID, "064_seeattendant")
            PrintFeePaidReceipt.PrintReceipt()
            GotoFormCard()
            Exit Sub
        End If

        If TotalPayment > MediaFeeTotal Then
            If Opt.Options.ILS = Opt.Options.ILStypes.None Then
                PrintFeePaidReceipt.PrintReceipt()
                Sound(LangID, "050_take")
                GotoFormCard()
                Exit Sub
            End If
            ' The web service call returns synchronously, so the flow continues below. The SIP
            ' path exits and resumes in Done_Part2 when the reply timer fires.
            If Opt.Options.ILS = Opt.Options.ILStypes.Sierra Or Opt.Options.ILS = Opt.Options.ILStypes.Innovative Then
                Payviawebservice(TotalPayment - MediaFeeTotal)
            Else
                SipFeePaid(TotalPayment - MediaFeeTotal)
                Exit Sub ' wait for reply
            End If
        End If
        ' If payment exactly equals the media fees, nothing is sent to the account, and a receipt
        ' prints only if lines were added with AddLineToReceipt.
        If ReceiptItemCount > 0 Then
            Sound(LangID, "050_take")
            PrintFeePaidReceipt.PrintReceipt()
        End If
        If Transaction.OpenCase Then
            GotoCaseOpener()
            Exit Sub
        End If
        If Not flagCameFromCheckout Then
            GotoFormCheckout()
        Else
            GotoFormCard()
        End If
    End Sub
    Public Sub Payviawebservice(Amount As Decimal)
        ' Converts to whole cents, so 3.50 becomes 350.
        Dim AmountPennies As Integer = CInt(Amount * 100)
        Dim FeeID As String = ""
        If Not frmInnovative.FeePayment(Patron.ID, AmountPennies, FeeID) Then
            AddLineToReceipt("ERROR PATRON FINE PAYMENT", 999)
            AddLineToReceipt("We are sorry for this inconvenience.", 999)
            AddLineToReceipt("ERROR - See Desk for REFUND:", TotalPayment - MediaFeeTotal)
            Sound(LangID, "056_see_desk")
            Exit Sub
        End If
        ' paid fee, webservice will throw exeption if error
        Patron.FeeAmount -= Amount
        AddLineToReceipt("Applied to account", Amount)
        AddLineToReceipt("Account balance due", Patron.FeeAmount)
    End Sub
    Public Sub Done_Part2(Optional ByVal err As Boolean = False)
        If Not err Then
            AddLineToReceipt("Applied to account", TotalPayment - MediaFeeTotal)
            Sound(LangID, "050_take")
        Else
            Sound(LangID, "064_seeattendant") ' see attendant
        End If
        PrintFeePaidReceipt.PrintReceipt()
        ' Unlike Done, the case opener is used here only when media fees were owed.
        If Transaction.OpenCase And MediaFeeTotal <> 0 Then
            GotoCaseOpener()
            Exit Sub
        End If
        If Not flagCameFromCheckout Then
            GotoFormCheckout()
        Else
            GotoFormCard()
        End If
    End Sub
    Public Sub GotoCaseOpener()
        TimersStopForScreenExit()
        If Not Opt.CaseOpener.AfterPayment Then
            ' version of release 9/6/2016 - navigate to linking screen, then link screen will advance to case screen
            GotoFormCard()
        Else
            frmCaseOpener.Start()
            frmCaseOpener.Show()
            Me.Hide() ' now hide myself
            frmCaseOpener.Show()
        End If
    End Sub
    Public Sub PlayerStateCheck()
        ' Only Stopped and MediaEnded mark the video for replay; Paused and Playing leave the flag
        ' unchanged.
        Select Case Player.playState
            Case WMPLib.WMPPlayState.wmppsStopped
                VideoPlayAgain = True
            Case WMPLib.WMPPlayState.wmppsPaused
            Case WMPLib.WMPPlayState.wmppsPlaying
            Case WMPLib.WMPPlayState.wmppsMediaEnded
                VideoPlayAgain = True
        End Select
    End Sub
    Private Sub TmrVideoRepeat_Tick(sender As Object, e As EventArgs) Handles tmrVideoRepeat.Tick
        PlayerStateCheck()
        If VideoPlayContinuous Then
            If VideoPlayAgain Then
                VideoPlayAgain = False
                Player.settings.mute = True
                Player.Ctlcontrols.play()
            End If
        End If
    End Sub
    Public Sub SipFeePaid(ByVal Amount As Decimal)
        FeePaidAmount = Amount ' the amount that was paid.
        ' debit the patron account.
        Patron.FeeAmount -= Amount
        ' Fields are concatenated in a fixed order: code, SIP date, two two-digit fields,
        ' currency, amount, institution AO, patron id, and a closing separator.
        Dim packet1 As String = "37" ' 0
        packet1 += frmNet.SipFixDate(Now) ' 1
        packet1 += "01" ' 2
        packet1 += "00" ' 3
        packet1 += "USD" ' 4
        packet1 += "BV" & Format(Amount, "0.00")
        packet1 += "|AO" & AO
        packet1 += "|AA" & Patron.ID
        packet1 += "|"
        frmNet.SIPsend(packet1, False)
        NetElapsed = 0
        ExpectingFeeReply = True
        tmrSipFeePaidResponse.Enabled = True
    End Sub
    Private Sub TmrSipFeePaidResponse_Tick(sender As Object, e As EventArgs) Handles tmrSipFeePaidResponse.Tick
        If Not ExpectingFeeReply Then Exit Sub
        NetElapsed += tmrSipFeePaidResponse.Interval
        ' For example, with a 100 ms interval, the reply wait gives up on the tick where the total
        ' passes 6000, after about six seconds.
        If NetElapsed > NetTimeLimit Then
            NetElapsed = 0
            ExpectingFeeReply = False
            AddLineToReceipt("ERROR PATRON FINE PAYMENT", 999)
            AddLineToReceipt("We are sorry for this inconvenience.", 999)
            AddLineToReceipt("ERROR - See Desk for REFUND:", TotalPayment - MediaFeeTotal)
            Sound(LangID, "056_see_desk")
            frmDatabase.Logsip2(True)
            Done_Part2(True)
            Exit Sub
        End If
        ' Both the ready flag and ExpectingFeeReply are cleared, so one reply finishes the payment
        ' exactly once.
        If Not frmNet.SIPreplyReady Then Exit Sub
        frmNet.SIPreplyReady = False
        ExpectingFeeReply = False
        ' A true NinetySix adds the refund error lines and passes err to Done_Part2, which then
        ' prints without the "Applied to account" line.
        If NinetySix Then
            AddLineToReceipt("ERROR PATRON FINE PAYMENT", 999)
            AddLineToReceipt("We are sorry for this inconvenience.", 999)
            AddLineToReceipt("ERROR - See Desk for REFUND:", TotalPayment - MediaFeeTotal)
            Sound(LangID, "056_see_desk")
        End If
        frmDatabase.Logsip2(False)
        Done_Part2(NinetySix)
    End Sub

    Private Sub ChkPayMediaFeesOnly_CheckedChanged(sender As Object, e As EventArgs) Handles chkPayMediaFeesOnly.CheckedChanged
        ' Changing the choice counts as activity and restarts the idle timeout.
        TimeElapsed = 0
        ShowTotalDue()
    End Sub

    Public Sub ShowTotalDue()
        ' With fines of 3.50 and media fees of 2.00, AmountDue is 2.00 when checked and 5.50 when
        ' unchecked.
        If chkPayMediaFeesOnly.Checked Then
            AmountDue = MediaFeeTotal
        Else
            AmountDue = FinesAmount + MediaFeeTotal
        End If
        txtTotal.Text = Format(AmountDue, "$ 0.00")
    End Sub

    Private Sub TxtDeposited_TextChanged(sender As Object, e As EventArgs) Handles txtDeposited.TextChanged

    End Sub
End Class
