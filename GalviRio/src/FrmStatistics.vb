''' <summary>
''' Builds an on-screen statistics report from the Transactions table of a usage database for a
''' chosen date range, and lets the user print it, e-mail it or go back to the card screen. Each
''' period button or date edit sets starttime and endtime and calls Showit, which rebuilds the list
''' view with header rows and then calls ReadTable or ReadTablePelvetra to run Jet queries for
''' distinct patrons, checkouts, checkouts by media type and, when coin payments are enabled,
''' payment totals. The list view is where the finished report lives: printing copies its rows into
''' the receipt arrays and e-mail copies them into two lists. Keys typed on the form are collected
''' as a barcode and passed to frmNet, and closing the form hands control back to frmCard.
''' </summary>
Public Class FrmStatistics
    Inherits System.Windows.Forms.Form

    Public Enum States
        Inactive
    End Enum
    Private MyState As States = States.Inactive
    Private UserExit As Boolean = False
    Private PeriodName As String = ""
    ''' <summary>
    ''' Inclusive bounds of the report period; every query puts both into its BETWEEN range, and the
    ''' preset buttons set endtime one tick before the next period begins.
    ''' </summary>
    Private starttime As Date = Now
    Private endtime As Date = Now
    Private PatronTimeElapsed As Double = 0
    Private ErrMsgTime As Double = 0
    Private ErrorFlag As Boolean
    Private timeout As Double = 0
    ''' <summary>
    ''' One connection per report run: ReadTable or ReadTablePelvetra creates it, every query
    ''' section reuses it, and it is closed at the end of the run.
    ''' </summary>
    Private cn As OleDb.OleDbConnection
    Private cmd As OleDb.OleDbCommand

    Private Sub TmrResponse_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrResponse.Tick
        'sets timeout
        If MyState <> States.Inactive Then
            timeout += tmrResponse.Interval
            On Error GoTo L0
        End If
L0:
    End Sub

    Public Sub TestAll()
        Application.DoEvents()
    End Sub
    Public Sub ResensitizeAll(ByVal mt As Integer)
    End Sub

    Public Sub GotoFormCard()
        ' The timer is stopped first so that no tick runs while the form is handing over.
        tmrResponse.Enabled = False
        MyState = States.Inactive
        frmNet.BarcodeDupesOkay = False
        ' Layout is saved while the form is still open; Start restores it with GetForm.
        Opt.Options.SaveForm(Me)
        frmCard.Start()
        frmCard.Show()
        ' This Close raises FormClosing, whose static flag decides whether the close goes through.
        Me.Close()
        Application.DoEvents()
    End Sub

    Public Sub GotoFormReceipt()
        MyState = States.Inactive
        frmNet.BarcodeDupesOkay = False
        frmPrintReceipt.Show()
        ' Hide rather than Close, so FormClosing is not raised and the report stays as it is for a
        ' return.
        Me.Hide()
    End Sub

    Private Sub FrmStep1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Static, so characters collect across KeyDown calls until Enter passes the buffer on and
        ' clears it; Enter on an empty buffer still passes an empty string.
        Static barcodestring As String = ""
        ' btnSend sits just past the form's right edge (see Load), so focus moves to a control
        ' that is out of view.
        btnSend.Focus()
        Select Case e.KeyValue
            ' End stops the program at once, without raising any form closing events.
            Case Keys.Escape
                End
            Case Keys.Enter
                frmNet.InsertBarcode(barcodestring)
                barcodestring = ""
            Case Keys.Back
                ' Backspace on an empty buffer leaves it empty.
                If Len(barcodestring) > 0 Then
                    barcodestring = Mid(barcodestring, 1, Len(barcodestring) - 1)
                End If
            Case Keys.ShiftKey, Keys.ControlKey, Keys.Menu ' modifier keys add nothing
            ' Keypad key codes sit 48 above the character codes of the digits, so NumPad7 (103)
            ' minus 48 gives 55, which appends "7".
            Case Keys.NumPad0 To Keys.NumPad9 : barcodestring &= Chr(e.KeyValue - 48)
            Case Else
                ' Letter and top-row digit keys share their character codes, so Keys.A (65)
                ' appends "A" and Keys.D5 (53) appends "5"; letters always arrive in upper case.
                barcodestring &= Chr(e.KeyValue)
        End Select
        e.Handled = True           'Stop bubbling up through to FORM
        ' Suppressing the key press also stops KeyPress, so no typed character reaches the focused
        ' control.
        e.SuppressKeyPress = True
    End Sub

    Public Overloads Sub Start()
        Opt.Options.GetForm(Me)

        PatronTimeElapsed = 0
        UserExit = False
        Show()

        starttime = Today
        ' Today is midnight, so one day on minus one tick is 23:59:59.9999999 today, and the
        ' inclusive BETWEEN range covers the whole day.
        endtime = Today.AddDays(1).AddTicks(-1)
        PeriodName = "Today"
        Showit()
        tmrResponse.Enabled = True

        ' Set after Showit because Showit hides lblEmailSent; this shows it again with the stored
        ' address or a prompt.
        If Opt.Statistics.Email1 <> "" Then
            lblEmailSent.Text = "E-mail = '" & Opt.Statistics.Email1 & "'"
        Else
            lblEmailSent.Text = "Please enter your e-mail address."
        End If
        lblEmailSent.ForeColor = Color.White
        lblEmailSent.Visible = True
    End Sub

    Private Sub FrmItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FlagFullScreen Then
            If Not Opt.Options.DisplayMouse Then Windows.Forms.Cursor.Hide()
            FullScreen(Me)
        End If
        ' Placed just past the right edge so it can take focus in KeyDown without being seen.
        btnSend.Left = Me.Width + 5
    End Sub

    Private Sub BtnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        ' Setting UserExit first makes FormClosing let every close through without a second
        ' handover.
        UserExit = True
        GotoFormCard()
        Me.Close()
    End Sub

    Private Sub BtnRptToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptToday.Click
        starttime = Today
        endtime = Today.AddDays(1).AddTicks(-1)
        PeriodName = "Today"
        Showit()
    End Sub

    Public Sub Showit()
        ' Cleared first, so each call rebuilds the whole report from the current period.
        lvRpt.Items.Clear()
        lblStart.Text = Format(starttime, "ddd MM/dd/yy")
        lblEnds.Text = Format(endtime, "ddd MM/dd/yy")
        AddToReport("Today's Date:", Format(Now, "ddd MM/dd/yy"))
        AddToReport("Report Period:", PeriodName)
        AddToReport("Begins:", Format(starttime, "ddd MM/dd/yy"))
        ' When the period is still running, as with This Week on a Wednesday, the end shown is the
        ' current date and time, while the queries still use endtime.
        If endtime.Ticks > Now.Ticks Then
            AddToReport("Ends:", Format(Now, "ddd MM/dd/yy"))
            AddToReport("", " @ " & Format(Now, "hh:mm tt"))
        Else
            AddToReport("Ends:", Format(endtime, "ddd MM/dd/yy"))
        End If
        ReadTable()
        lblEmailSent.Visible = False
        ' A new report has not been sent yet, so the old send status is hidden and Email is
        ' enabled again.
        btnEmail.Enabled = True
    End Sub
    ''' <summary>
    ''' Appends one two-column row; print and e-mail read a as Text and b as SubItems(1).
    ''' </summary>
    Public Sub AddToReport(ByVal a As String, ByVal b As String)
        Dim anitem As New ListViewItem
        anitem.Text = a
        anitem.SubItems.Add(b)
        lvRpt.Items.Add(anitem)
    End Sub

    Public Sub ReadTable()
        ' Pelvetra has its own reader, which labels donations "Other" and keeps them out of Total
        ' Payments.
        If Library = Libraries.Pelvetra Then
            ReadTablePelvetra()
            Exit Sub
        End If

        Dim datafile As String = "usage.mdb"
        ' DataFolder is joined with no separator, so it has to end with one.
        Dim path As String = DataFolder & datafile
        'Open database and all tables

        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim q As String = ""

        ' Read Total Patrons
        Try
            ' The connection opens inside the first Try; if it fails, that section shows Error and
            ' the later sections fail and add their own Error rows.
            cn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path & ";")
            cn.Open()
            ' The inner query makes one row per PatronID in the period and the outer query counts
            ' those rows, giving distinct patrons rather than transactions.
            q = "select COUNT(Expr1) AS Expr1 "
            q &= "FROM (SELECT COUNT(PatronID) AS Expr1 from Transactions "
            q &= "WHERE  (TransTime BETWEEN #"
            ' Every query below repeats this BETWEEN range with the dates in their ToString form,
            ' and ReadTablePelvetra does too. Any change to how the range is written has to be
            ' made in all of them.
            q &= starttime.ToString
            q &= "# AND #"
            q &= endtime.ToString
            q &= "#) "
            q &= "GROUP BY PatronID) derivedtbl_1"
            cmd = New System.Data.OleDb.OleDbCommand(q, cn)
            dr = cmd.ExecuteReader()
            While dr.Read()
                AddToReport("Patrons Served:", dr.Item(0))
            End While
        Catch ex As Exception
            ' Each section has its own Try, so a failing query adds one Error row and the sections
            ' after it still run.
            AddToReport("Patrons Served:", "Error")
        End Try


        ' Read Total Items
        Try
            ' Counts CheckOut rows, so every checkout transaction in the period counts once.
            q = "select COUNT(TransTime) AS Expr1 from Transactions "
            q &= "WHERE  (TransTime BETWEEN #"
            q &= starttime.ToString
            q &= "# AND #"
            q &= endtime.ToString
            q &= "#) AND TransType = 'CheckOut' "
            cmd = New System.Data.OleDb.OleDbCommand(q, cn)
            dr = cmd.ExecuteReader()
            While dr.Read()
                AddToReport("Items:", dr.Item(0))
            End While
        Catch ex As Exception
            AddToReport("Items:", "Error")
        End Try

        Try
            ' RenlaRa lists raw IType text. The other libraries store numeric MediaType codes,
            ' which go through MediaTypeToString.
            If Library = Libraries.Pelvetra Or Library = Libraries.RenlaRa Then
                q = "select IType, COUNT(IType) AS Expr1 "
                q &= "FROM Transactions "
                q &= "WHERE  (TransTime BETWEEN #"
                q &= starttime.ToString
                q &= "# AND #"
                q &= endtime.ToString
                q &= "#) AND TransType = 'CheckOut' "
                q &= "GROUP BY IType"
            Else
                q = "select MediaType, COUNT(MediaType) AS Expr1 "
                q &= "FROM Transactions "
                q &= "WHERE  (TransTime BETWEEN #"
                q &= starttime.ToString
                q &= "# AND #"
                q &= endtime.ToString
                q &= "#) AND TransType = 'CheckOut' "
                q &= "GROUP BY MediaType"
            End If
            cmd = New System.Data.OleDb.OleDbCommand(q, cn)
            dr = cmd.ExecuteReader()
            If Library = Libraries.Pelvetra Or Library = Libraries.RenlaRa Then
                While dr.Read()
                    AddToReport(" " + dr.Item(0), dr.Item(1))
                End While
            Else
                While dr.Read()
                    ' MediaTypeToString turns each numeric code into its display name; the leading
                    ' space indents these rows under Items.
                    AddToReport(" " & MediaTypeToString(dr.Item(0)), dr.Item(1))
                End While
            End If
        Catch ex As Exception
            ' Only this section also shows the exception text in lblError.
            lblError.Text = ex.Message
            AddToReport("Media Types:", "Error")
        End Try

        ' Read Payments
        If Opt.Payment.CoinEnabled Then
            ' Payments and donations are read one row at a time so each can be split into
            ' donation, media fee and fine.
            Try
                q = "select * "
                q &= "FROM Transactions "
                q &= "WHERE  (TransTime BETWEEN #"
                q &= starttime.ToString
                q &= "# AND #"
                q &= endtime.ToString
                q &= "#) AND "
                q &= "(TransType = 'Payment' OR TransType = 'Donation') "
                ' Sorted by time, so the optional detail rows come out in the order they happened.
                q &= " order by TransTime "
                cmd = New System.Data.OleDb.OleDbCommand(q, cn)
                dr = cmd.ExecuteReader()
                Dim tPayment As Decimal = 0D
                Dim tPayMedia As Decimal = 0D
                Dim tFine As Decimal = 0D
                Dim txncount As Integer = 0
                Dim tdonation As Decimal = 0D

                While dr.Read()
                    Dim IsDonation As Boolean = False
                    txncount += 1
                    Try
                        ' If TransType cannot be read, the row is counted as a payment.
                        If dr.Item("TransType").ToString.Contains("Donation") Then IsDonation = True
                    Catch ex As Exception
                    End Try
                    Dim time As String = dr.Item("TransTime").ToString
                    Dim amt As Decimal = 0D
                    ' Val reads only a leading number, so an empty or non-numeric Amount counts as
                    ' 0.
                    amt = Val(dr.Item("Amount").ToString)
                    Dim donation As Decimal = 0D
                    Dim pay As Decimal = 0D
                    Dim fine As Decimal = 0D

                    If IsDonation Then
                        donation = Val(dr.Item("Amount").ToString)
                        pay = 0D
                        fine = 0D
                    Else
                        pay = Val(dr.Item("MediaFee").ToString)
                        amt = Val(dr.Item("Amount").ToString)
                        ' The fee part is capped by what was paid: Amount 5.00 with MediaFee 2.00
                        ' gives media 2.00 and fine 3.00; Amount 1.50 with MediaFee 2.00 gives
                        ' media 1.50 and fine 0; with no fee the whole Amount is a fine.
                        If pay > 0D Then
                            If amt >= pay Then
                                fine = amt - pay
                            Else
                                pay = amt
                            End If
                        Else
                            fine = amt
                        End If
                    End If
                    tdonation += donation
                    ' amt still holds a donation's Amount here, so Total Payments includes
                    ' donations: a 5.00 payment and a 2.00 donation total 7.00.
                    tPayment += amt
                    tPayMedia += pay

                    tFine += fine
                    If chkDetails.Checked Then
                        Dim txntime As Date = CDate("#1/1/1900#")
                        Dim shortdate As String
                        ' Try to parse time, and if not, use ugly txtn time
                        Try
                            ' When the text cannot be parsed, TryParse leaves its own failure
                            ' value in txntime rather than throwing.
                            Date.TryParse(time, txntime)
                        Catch ex As Exception
                        End Try
                        ' The single "t" gives the first letter of AM/PM, so 2:15 PM on March 4
                        ' shows as "03/04 02:15P,".
                        shortdate = Format(txntime, "MM/dd hh:mmt") & ","

                        ' Zero parts are skipped, so a payment row yields a Media line, a Fine
                        ' line or both, and a donation yields one line.
                        If Not donation = 0 Then AddToReport("Donation, " & shortdate, FormatMoney(donation))
                        If Not pay = 0 Then AddToReport("Media, " & shortdate, FormatMoney(pay))
                        If Not fine = 0 Then AddToReport("Fine,  " & shortdate, FormatMoney(fine))
                    End If
                End While
                AddToReport("~~~~~~~~~~~~~~~~", "")
                AddToReport("Total Payments: ", FormatMoney(tPayment))
                AddToReport("  Tot Fines: ", FormatMoney(tFine))
                AddToReport("  Tot Donations: ", FormatMoney(tdonation))
                AddToReport("  Tot Media: ", FormatMoney(tPayMedia))
                ' The count includes donations, since every row read adds one.
                AddToReport("No. of Payments: ", txncount.ToString)

            Catch ex As Exception
                AddToReport("Payments:", "Error")
            End Try
        End If

        cn.Close()
    End Sub

    ''' <summary>
    ''' Runs the same sections and queries as ReadTable, but shows donations as "Other", lists them
    ''' after Tot Media, and zeroes amt for them.
    ''' </summary>
    Public Sub ReadTablePelvetra()

        Dim datafile As String = "usage.mdb"
        Dim path As String = DataFolder & datafile
        'Open database and all tables

        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim q As String = ""

        ' Read Total Patrons
        Try
            cn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path & ";")
            cn.Open()
            q = "select COUNT(Expr1) AS Expr1 "
            q &= "FROM (SELECT COUNT(PatronID) AS Expr1 from Transactions "
            q &= "WHERE  (TransTime BETWEEN #"
            q &= starttime.ToString
            q &= "# AND #"
            q &= endtime.ToString
            q &= "#) "
            q &= "GROUP BY PatronID) derivedtbl_1"
            cmd = New System.Data.OleDb.OleDbCommand(q, cn)
            dr = cmd.ExecuteReader()
            While dr.Read()
                AddToReport("Patrons Served:", dr.Item(0))
            End While
        Catch ex As Exception
            AddToReport("Patrons Served:", "Error")
        End Try


        ' Read Total Items
        Try
            q = "select COUNT(TransTime) AS Expr1 from Transactions "
            q &= "WHERE  (TransTime BETWEEN #"
            q &= starttime.ToString
            q &= "# AND #"
            q &= endtime.ToString
            q &= "#) AND TransType = 'CheckOut' "
            cmd = New System.Data.OleDb.OleDbCommand(q, cn)
            dr = cmd.ExecuteReader()
            While dr.Read()
                AddToReport("Items:", dr.Item(0))
            End While
        Catch ex As Exception
            AddToReport("Items:", "Error")
        End Try

        Try
            If Library = Libraries.Pelvetra Or Library = Libraries.RenlaRa Then
                q = "select IType, COUNT(IType) AS Expr1 "
                q &= "FROM Transactions "
                q &= "WHERE  (TransTime BETWEEN #"
                q &= starttime.ToString
                q &= "# AND #"
                q &= endtime.ToString
                q &= "#) AND TransType = 'CheckOut' "
                q &= "GROUP BY IType"
            Else
                q = "select MediaType, COUNT(MediaType) AS Expr1 "
                q &= "FROM Transactions "
                q &= "WHERE  (TransTime BETWEEN #"
                q &= starttime.ToString
                q &= "# AND #"
                q &= endtime.ToString
                q &= "#) AND TransType = 'CheckOut' "
                q &= "GROUP BY MediaType"
            End If
            cmd = New System.Data.OleDb.OleDbCommand(q, cn)
            dr = cmd.ExecuteReader()
            If Library = Libraries.Pelvetra Or Library = Libraries.RenlaRa Then
                While dr.Read()
                    AddToReport(" " + dr.Item(0), dr.Item(1))
                End While
            Else
                While dr.Read()
                    AddToReport(" " & MediaTypeToString(dr.Item(0)), dr.Item(1))
                End While
            End If
        Catch ex As Exception
            lblError.Text = ex.Message
            AddToReport("Media Types:", "Error")
        End Try

        ' Read Payments
        If Opt.Payment.CoinEnabled Then
            Try
                q = "select * "
                q &= "FROM Transactions "
                q &= "WHERE  (TransTime BETWEEN #"
                q &= starttime.ToString
                q &= "# AND #"
                q &= endtime.ToString
                q &= "#) AND "
                q &= "(TransType = 'Payment' OR TransType = 'Donation') "
                q &= " order by TransTime "
                cmd = New System.Data.OleDb.OleDbCommand(q, cn)
                dr = cmd.ExecuteReader()
                Dim tPayment As Decimal = 0D
                Dim tPayMedia As Decimal = 0D
                Dim tFine As Decimal = 0D
                Dim txncount As Integer = 0
                Dim tdonation As Decimal = 0D

                While dr.Read()
                    Dim IsDonation As Boolean = False
                    txncount += 1
                    Try
                        If dr.Item("TransType").ToString.Contains("Donation") Then IsDonation = True
                    Catch ex As Exception
                    End Try
                    Dim time As String = dr.Item("TransTime").ToString
                    Dim amt As Decimal = 0D
                    amt = Val(dr.Item("Amount").ToString)
                    Dim donation As Decimal = 0D
                    Dim pay As Decimal = 0D
                    Dim fine As Decimal = 0D

                    If IsDonation Then
                        donation = Val(dr.Item("Amount").ToString)
                        pay = 0D
                        fine = 0D
                        ' Zeroing amt keeps donations out of tPayment: a 5.00 payment and a 2.00
                        ' donation give Total Payments 5.00 and Tot Other 2.00.
                        amt = 0D
                    Else
                        pay = Val(dr.Item("MediaFee").ToString)
                        amt = Val(dr.Item("Amount").ToString)
                        If pay > 0D Then
                            If amt >= pay Then
                                fine = amt - pay
                            Else
                                pay = amt
                            End If
                        Else
                            fine = amt
                        End If
                    End If
                    tdonation += donation
                    tPayment += amt
                    tPayMedia += pay

                    tFine += fine
                    If chkDetails.Checked Then
                        Dim txntime As Date = CDate("#1/1/1900#")
                        Dim shortdate As String
                        ' Try to parse time, and if not, use ugly txtn time
                        Try
                            Date.TryParse(time, txntime)
                        Catch ex As Exception
                        End Try
                        shortdate = Format(txntime, "MM/dd hh:mmt") & ","

                        If Not donation = 0 Then AddToReport("Other, " & shortdate, FormatMoney(donation))
                        If Not pay = 0 Then AddToReport("Media, " & shortdate, FormatMoney(pay))
                        If Not fine = 0 Then AddToReport("Fine,  " & shortdate, FormatMoney(fine))
                    End If
                End While
                AddToReport("~~~~~~~~~~~~~~~~", "")
                AddToReport("Total Payments: ", FormatMoney(tPayment))
                AddToReport("  Tot Fines: ", FormatMoney(tFine))
                AddToReport("  Tot Media: ", FormatMoney(tPayMedia))
                AddToReport("  Tot Other: ", FormatMoney(tdonation))
                AddToReport("No. of Payments: ", txncount.ToString)

            Catch ex As Exception
                AddToReport("Payments:", "Error")
            End Try
        End If

        cn.Close()
    End Sub


    ''' <summary>
    ''' Always two decimals: 3 gives "3.00" and 2.5 gives "2.50".
    ''' </summary>
    Public Function FormatMoney(ByVal inp As Decimal)
        Return Format(inp, "0.00")
    End Function
    ''' <summary>
    ''' Shared, so it can be called without a form instance.
    ''' </summary>
    Public Shared Function MediaTypeToString(ByVal a As String) As String
        Dim ret As String = ""

        ' Val reads non-numeric text as 0, so such a code lists under code 0's name.
        Select Case Val(a)
            Case 0 : ret = Mess(Words.Book)
            Case 1 : ret = Mess(Words.magazine)
            Case 2 : ret = Mess(Words.Cassette)
            Case 3 : ret = Mess(Words.CD)
            Case 4 : ret = Mess(Words.Movie)
            Case 5 : ret = Mess(Words.toy)
            Case 6 : ret = Mess(Words.Passes)
            Case 7 : ret = Mess(Words.LaunchPass)
            Case 8 : ret = Mess(Words.Kit)
            Case 9 : ret = Mess(Words.ILLItem)
            Case 10 : ret = Mess(Words.CDRom)
            ' Code 20 has a name only for Pelvetra; any code with no case, including 20 elsewhere,
            ' returns "", leaving a row with just the leading space.
            Case 20 : If Library = Libraries.Pelvetra Then ret = "Courtesy Paperback" Else ret = ""
            Case Else
        End Select

        Return ret
    End Function

    Private Sub BtnRptYesterday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptYesterday.Click
        ' From yesterday's midnight to one tick before today's midnight.
        starttime = Today.AddDays(-1)
        endtime = Today.AddTicks(-1)
        PeriodName = "Yesterday"
        Showit()
    End Sub

    Private Sub BtnRptDayBeforeYesterday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        starttime = Today.AddDays(-2)
        endtime = Today.AddDays(-1).AddTicks(-1)
        PeriodName = "Day Before Yesterday"
        Showit()
    End Sub

    Private Sub BtnThisWeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThisWeek.Click
        starttime = Startofweek()
        ' Startofweek is a Monday, so adding seven days and taking away one tick ends the range at
        ' the last tick of Sunday.
        endtime = starttime.AddDays(7).AddTicks(-1)
        PeriodName = "This Week"
        Showit()
    End Sub

    ''' <summary>
    ''' Walks back one day at a time until Monday, at most six steps; on a Monday it returns today.
    ''' </summary>
    Public Function Startofweek() As Date
        Startofweek = Today
        While Not Startofweek.DayOfWeek = DayOfWeek.Monday
            Startofweek = Startofweek.AddDays(-1)
        End While
    End Function

    Private Sub BtnRptLastWeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptLastWeek.Click
        ' With Wednesday the 10th as today, the week starts Monday the 8th, so last week runs from
        ' Monday the 1st to the last tick of Sunday the 7th.
        starttime = Startofweek.AddDays(-7)
        endtime = Startofweek.AddTicks(-1)
        PeriodName = "Last Week"
        Showit()
    End Sub

    Private Sub BtnRptThisMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptThisMonth.Click
        ' Taking away Day - 1 days lands on the 1st: on the 17th, 16 days back.
        starttime = Today.AddDays(-(Today.Day - 1))
        endtime = starttime.AddMonths(1).AddTicks(-1)
        PeriodName = "This Month"
        Showit()
    End Sub

    Private Sub BtnRptLastMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptLastMonth.Click
        ' Starting from the 1st, AddMonths always lands on a 1st, so on March 17 the range runs
        ' from February 1 to one tick before March 1.
        starttime = Today.AddDays(-(Today.Day - 1)).AddMonths(-1)
        endtime = Today.AddDays(-(Today.Day - 1)).AddTicks(-1)
        PeriodName = "Last Month"
        Showit()
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' The receipt rows are filled in list order. After printing, the screen goes back to the
        ' card screen. The receipt arrays grow when the report has more rows than they hold.
        ReDim Preserve ReceiptItemTitle(Math.Max(100, lvRpt.Items.Count)), ReceiptItemID(Math.Max(100, lvRpt.Items.Count))
        For n = 0 To lvRpt.Items.Count - 1
            ReceiptItemTitle(n) = lvRpt.Items(n).Text
            ReceiptItemID(n) = lvRpt.Items(n).SubItems(1).Text
        Next
        ' ReceiptItemCount marks how many leading entries belong to this report, since Preserve
        ' keeps older entries past them.
        ReceiptItemCount = lvRpt.Items.Count
        PrintStatistics.PrintReceipt()
        GotoFormCard()
    End Sub

    Private Sub ChkAutomaticUpdates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDetails.CheckedChanged
        ' Toggling details reruns the whole report, so the per-payment rows appear or disappear.
        Showit()
    End Sub

    Private Sub BtnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        btnEmail.Enabled = False
        ' Refresh repaints the disabled button and the label at once, before the send call ties up
        ' the form.
        btnEmail.Refresh()
        lblEmailSent.Visible = True


        lblEmailSent.Text = "Sending E-mail..."
        lblEmailSent.ForeColor = Color.White
        lblEmailSent.Refresh()

        ' h holds the first column and c the second, with matching indexes for each row.
        Dim h As New ArrayList
        Dim c As New ArrayList
        h.Clear()
        c.Clear()
        For n = 0 To lvRpt.Items.Count - 1
            h.Add(lvRpt.Items(n).Text)
            c.Add(lvRpt.Items(n).SubItems(1).Text)
        Next
        modEmailStatistics.ReportHome(h, c)
        btnEmail.Enabled = True
        ' An empty StatusMsg after ReportHome is taken as success; any other text is shown in red.
        If modEmailStatistics.StatusMsg = "" Then
            lblEmailSent.Text = "Sent Okay."
            lblEmailSent.ForeColor = Color.Green
        Else
            lblEmailSent.Text = modEmailStatistics.StatusMsg
            lblEmailSent.ForeColor = Color.Red
        End If
    End Sub

    Private Sub BtnEdit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit2.Click
        KeyPadHead = "E-mail Address"
        KeyPadEntry = Opt.Statistics.Email1
        ' A cancelled keyboard leaves the stored address unchanged.
        If frmKeyboard.ShowDialog() <> DialogResult.OK Then Exit Sub
        Opt.Statistics.Email1 = KeyPadEntry
        ' The new address is saved right away.
        Opt.Options.Save(False)
        lblEmailSent.Text = Opt.Statistics.Email1
        lblEmailSent.ForeColor = Color.White
        SplashWait.Hide()

    End Sub

    Private Sub BtnRptMonthBeforeLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptMonthBeforeLast.Click
        starttime = Today.AddDays(-(Today.Day - 1)).AddMonths(-2)
        endtime = starttime.AddMonths(1).AddTicks(-1)
        PeriodName = "Month Before Last"
        Showit()
    End Sub

    ''' <summary>
    ''' One dialog instance serves both date labels; WhichDateEdited tells its Edited event which
    ''' bound to change.
    ''' </summary>
    Private WithEvents Dlg As New dlgDateChanger
    Private WhichDateEdited As Integer = 0 ' 1=Start, 2=end
    Private Sub BtnEditDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dlgDateChanger.Show()
    End Sub

    Private Sub LblStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStart.Click
        ' Set before the dialog opens so DateEdited knows this is the start date.
        WhichDateEdited = 1
        Dlg.Header = "Starting Date for Report:"
        Dlg.Value = starttime
        Dlg.Show()
        Dlg.start(292, 76)
    End Sub

    Private Sub LblEnds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEnds.Click

        ' Set before the dialog opens so DateEdited knows this is the end date.
        WhichDateEdited = 2
        Dlg.Header = "Ending Date for Report:"
        Dlg.Value = endtime
        Dlg.Show()
        Dlg.start(292, 76)
    End Sub

    Private Sub DateEdited(ByVal value As String) Handles Dlg.Edited
        Try
            Select Case WhichDateEdited
                Case 1
                    ' The string is converted to a Date here; if it cannot be converted, the Catch
                    ' shows the message and the report is not rerun.
                    starttime = value
                Case 2
                    ' The value is used as given; unlike the preset buttons, no one-tick
                    ' end-of-day adjustment is made.
                    endtime = value
            End Select
            ' Any edit, even one that keeps the old dates, renames the period Custom.
            PeriodName = "Custom"
            Showit()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FrmStatistics_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The first close hands over to the card screen and is cancelled. GotoFormCard's own
        ' Me.Close comes back here, finds once already set, and lets that close go through. The
        ' flag is never reset, so later closes skip this handover. Done hands over itself, so its
        ' close goes straight through.
        Static once As Boolean = False
        If once OrElse UserExit Then Exit Sub
        once = True
        GotoFormCard()
        e.Cancel = True
    End Sub
End Class
