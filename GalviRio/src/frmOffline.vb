' Keeps a local queue of checkouts made while the library system is unreachable, stored in Jet
' .mdb files and mirrored in the grid, and replays them as SIP2 checkout requests once the
' connection returns. SaveOffLine records a transaction, and Start creates missing database files
' from embedded templates and then loads the grid. The timer tick calls Send for one row, polls
' the returned token on later ticks, and then either deletes the row or marks it Blocked in both
' grid and database. CurrentIndex and tmrOffwaiting carry the single in-flight request between
' ticks, and AllowOffline uses a cached patron status table to decide whether an offline checkout
' is permitted.
Option Explicit On
Option Strict On
Imports System.Data.OleDb
Imports System.Reflection
Imports System.Net.Mail
Imports System.Net
Imports GalviRio.sip.item
Imports GalviRio.sip.globals

Public Class FrmOffline
    Public OfflineInProgress As Boolean = False
    Private _IsShowing As Boolean = False
    Public OfflineTransactionsPending As Boolean = True
    ''' <summary>
    ''' Setting this to True reloads the report address from the options and clears any old send
    ''' message, so each showing starts fresh.
    ''' </summary>
    Public Property IsShowing As Boolean
        Get
            Return _IsShowing
        End Get
        Set(value As Boolean)
            _IsShowing = value
            If _IsShowing Then
                txtEmail.Text = Opt.Options.OfflineEmail
                lblSending.Text = ""
            End If
        End Set
    End Property
    Private _Offline As Boolean = True
    ''' <summary>
    ''' The setter copies the same value into the shared ILSonline flag and asks frmCard to redraw
    ''' its version text, so both screens reflect the change at once.
    ''' </summary>
    Public Property Offline As Boolean
        Get
            Return _Offline
        End Get
        Set(value As Boolean)
            _Offline = value
            ILSonline = value
            frmCard.ShowVersion()
        End Set
    End Property

    ''' <summary>
    ''' Starts from True and only ever turns it off. For example, ID "21234" whose cached status is
    ''' " barred " becomes "BARRED" after trimming and upper-casing, and is refused if OfflineBarred
    ''' is set. A patron with no cached row gives "" and matches no case, and any ID not beginning
    ''' with "2" is refused regardless of status.
    ''' </summary>
    Public Function AllowOffline(ByVal PatronID As String) As Boolean
        AllowOffline = True
        Select Case UCase(Trim(GetPatronStatus(PatronID)))
            Case "BARRED"
                If Opt.Options.OfflineBarred Then AllowOffline = False
            Case "DELINQUENT"
                If Opt.Options.OfflineDelinquent Then AllowOffline = False
            Case "BLOCKED"
                If Opt.Options.OfflineBlocked Then AllowOffline = False
        End Select
        ' With no network detected, offline checkout is only allowed when the OfflineCable option
        ' is set.
        If My.Computer.Network.IsAvailable = False AndAlso Opt.Options.OfflineCable = False Then AllowOffline = False
        If Microsoft.VisualBasic.Left(PatronID, 1) <> "2" Then AllowOffline = False
    End Function

    ''' <summary>
    ''' Looks up the patron in the local patronstatus.mdb cache. When several rows match, the last
    ''' one read wins, and any error is swallowed, leaving "" or the value read so far.
    ''' </summary>
    Public Function GetPatronStatus(ByVal PatronID As String) As String
        GetPatronStatus = ""
        Dim cn As OleDbConnection = Nothing
        Dim strP As String = "patronstatus.mdb"
        Dim strConn As String = DataFolder & strP
        Try
            cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strConn & ";")
            cn.Open()
            Dim reader As OleDbDataReader
            Dim strSQL As String = ""
            strSQL = "select * from Patron "
            strSQL &= "WHERE  (PatronID=?)"
            Dim command As New OleDbCommand(strSQL, cn)
            command.Parameters.AddWithValue("?", If(PatronID, ""))
            reader = command.ExecuteReader
            Do While reader.Read
                GetPatronStatus = CStr(reader("Status"))
            Loop
        Catch ex As System.Exception
        Finally
            If cn IsNot Nothing Then cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds a SIP2 checkout request, command 11: a renewal flag, a no-block flag, the transaction
    ''' date and the due date, followed by delimited fields for library, patron, item, terminal
    ''' password and patron password. AO, AC, AD and delimiter are shared values set elsewhere.
    ''' </summary>
    Public Function OffLineCheckOut(ByVal ItemID As String, ByVal PatronID As String, ByVal datedue As DateTime) As String
        OffLineCheckOut = "11"
        OffLineCheckOut &= "Y" 'SIPrenew
        ' Only the SirsiHorizon ILS type gets "N" in the no-block position; every other ILS type
        ' gets "Y".
        If Opt.Options.ILS = Opt.Options.ILStypes.SirsiHorizon Then
            OffLineCheckOut &= "N" 'Nb
        Else
            OffLineCheckOut &= "Y" 'Nb
        End If
        OffLineCheckOut &= frmNet.SipFixDate(Now)
        OffLineCheckOut &= frmNet.SipFixDate(datedue)
        OffLineCheckOut &= "AO" & AO & delimiter 'AO Library Name
        OffLineCheckOut &= "AA" & PatronID & delimiter 'Patron ID
        OffLineCheckOut &= "AB" & ItemID & delimiter 'Item ID
        OffLineCheckOut &= "AC" & AC & delimiter 'Terminal Password
        OffLineCheckOut &= "AD" & AD & delimiter 'patron password
    End Function

    Private Sub TmrOfflineProcess_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOfflineProcess.Tick
        If modEmailOffline.Status = modEmailOffline.Stati.Failed Then lblSending.Text = modEmailOffline.StatusMsg
        If modEmailOffline.Status = modEmailOffline.Stati.Okay Then lblSending.Text = "Sent okay."

        ' Work runs only while the card screen is active or this form is showing. The send-status
        ' labels above are refreshed on every tick regardless.
        If frmCard.MyState <> frmCard.States.c07_Inactive OrElse IsShowing = True Then
            'Do it every 200 ticks 
            If tmrSayHelloToServer > 200 Then
                tmrSayHelloToServer = 0
                frmNet.SipServerHello()
            End If
            If Offline Then tmrSayHelloToServer += 1

            ' Accumulates elapsed seconds. With a 500 ms interval it adds 0.5 per tick and passes
            ' 5 on the 11th tick (5.5). A pending token skips this wait, so replies are polled on
            ' every tick.
            tmrOffdivide += tmrOfflineProcess.Interval / 1000
            If tmrOffdivide > 5 Or tmrOffwaiting <> "" Then
                tmrOffdivide = 0
                Dim Status As FrmNetSip2.Stati
                Status = FrmNetSip2.Stati.Busy
                ' tmrOffwaiting starts as Nothing, which VB's string comparison treats as equal to
                ' "", so that state means no request is in flight.
                If tmrOffwaiting <> "" Then
                    Status = FrmNetSip2.GetStatus(tmrOffwaiting)
                    Select Case Status
                        Case FrmNetSip2.Stati.Busy
                        Case FrmNetSip2.Stati.WaitingToSend
                            'Just keep waiting
                        Case FrmNetSip2.Stati.Failed
                            ' Clearing the token without changing the row leaves its status at
                            ' "Sending", which Send still accepts, so the same row is retried
                            ' later.
                            tmrOffwaiting = ""
                        Case FrmNetSip2.Stati.InvalidToken
                            tmrOffwaiting = ""
                        Case FrmNetSip2.Stati.Okay
                            Dim reply As String = ""
                            FrmNetSip2.GetReply(tmrOffwaiting, reply)
                            ' RespAnalyze parses the reply and sets RspCheckOutOK. Anything other
                            ' than "1" means the library system refused the checkout.
                            RespAnalyze(reply, False)
                            If RspCheckOutOK <> "1" Then
                                Try
                                    ' CurrentIndex is the row Send used for this token. The try
                                    ' block absorbs the case where the grid changed in between and
                                    ' that index no longer exists.
                                    Dim AutoID As String = CStr(dgv.Rows(CurrentIndex).Cells("colLineNumber").Value)
                                    dgv.Rows(CurrentIndex).Cells("colStatus").Value = status_blocked
                                    MarkDbBlocked(AutoID)
                                    dgv.Rows(CurrentIndex).Cells("colMessages").Value = item.currentitem.message
                                Catch ex As Exception
                                End Try
                            Else
                                ' On success, Delete removes the row still marked "Sending" from
                                ' both grid and database.
                                Delete()
                            End If
                            tmrOffwaiting = ""
                    End Select
                Else
                    ' With an empty queue there is nothing to send; the pending count is refreshed
                    ' and the tick ends.
                    If dgv.RowCount = 0 Then
                        _ShowStat()
                        Exit Sub
                    End If

                    ' Requests are only sent once the connection is back. The returned token (or
                    ' "" when no row qualifies) is polled on later ticks.
                    If Not Offline Then tmrOffwaiting = Send()

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets SentToILS to 'Blocked' for one record. The string ID is assigned to an Integer
    ''' parameter, so a non-numeric value fails, and any failure is silently ignored.
    ''' </summary>
    Public Sub MarkDbBlocked(ByVal AutoID As String)
        Dim cn As OleDbConnection
        Dim strSQL As String = ""
        Dim StrP As String = "offline.mdb"
        Dim strConn As String = DataFolder & StrP
        Try
            cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strConn & ";")
            cn.Open()
            strSQL = "UPDATE Transactions "
            strSQL &= " SET SentToILS='Blocked' "
            strSQL &= " WHERE AutoID=?;"
            Dim command As New OleDbCommand(strSQL, cn)
            command.Parameters.Add("?", OleDbType.Integer).Value = AutoID
            command.ExecuteNonQuery()
            cn.Close()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Keeps digits, letters (tested upper-cased but copied in their original case) and a small set
    ''' of punctuation, and replaces every other character with a space. For example, "ab'c" becomes
    ''' "ab c".
    ''' </summary>
    Private Function Sqlfilter(ByVal a As String) As String
        Sqlfilter = ""
        Dim temp As String = ""
        Dim allowedChars As String = "1234567890ABCDEFGHIJKLMNOPQRSTUVWXYZ |,:/?&()[]-+"
        For x = 1 To Len(a)
            temp = Mid(a, x, 1)
            If InStr(allowedChars, UCase(temp)) <> 0 Then
                Sqlfilter &= temp
            Else
                Sqlfilter &= " "
            End If
        Next
    End Function

    ''' <summary>
    ''' Appends one unsent transaction to offline.mdb and to the grid, and returns False if any step
    ''' throws. A failure during the insert leaves the grid unchanged.
    ''' </summary>
    Public Function SaveOffLine(ByVal PatronID As String, ByVal ItemID As String, ByVal DateDue As String) As Boolean
        Dim CheckedOutOffline As Boolean = False
        Dim cn As OleDbConnection = Nothing
        Dim strSQL As String = ""
        Dim identity As Integer = 0
        Dim StrP As String = "offline.mdb"
        Dim strConn As String = DataFolder & StrP
        Try
            cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strConn & ";")
            cn.Open()
            strSQL = "insert into Transactions ("
            strSQL &= "ItemID,"
            strSQL &= "PatronID,"
            strSQL &= "TimeOfCheckout,"
            strSQL &= "DueDate,"
            strSQL &= "SentToILS) "
            strSQL &= "values ("
            strSQL &= "?,"
            strSQL &= "?,"
            strSQL &= "?,"
            strSQL &= "?,"
            '0 =  Unsent
            If CheckedOutOffline Then
                strSQL &= "-1)"
            Else
                strSQL &= "0);"
            End If
            Dim command As New OleDbCommand(strSQL, cn)
            command.Parameters.AddWithValue("?", If(ItemID, ""))
            command.Parameters.AddWithValue("?", If(PatronID, ""))
            command.Parameters.AddWithValue("?", Now.ToString())
            command.Parameters.AddWithValue("?", If(DateDue, ""))
            command.ExecuteNonQuery()
            command.Parameters.Clear()
            ' The new AutoID is taken as the largest AutoID in the table right after the insert.
            ' It becomes the grid's line number, which later updates and deletes use to find this
            ' record.
            command.CommandText = ("SELECT MAX(AutoID) AS NewID FROM Transactions;")
            command.CommandType = CommandType.Text
            identity = CInt(command.ExecuteScalar)
            cn.Close()


            OfflineTransactionsPending = True
            Dim row As Integer = dgv.RowCount
            dgv.Rows.Insert(row, 1)
            ' Cell order here (ID, patron, item, due date) must match what ReadOfflineDBfile
            ' loads, because Send and Delete read these cells back by column name.
            dgv.Rows(row).Cells(0).Value = identity.ToString
            dgv.Rows(row).Cells(1).Value = PatronID
            dgv.Rows(row).Cells(2).Value = ItemID
            dgv.Rows(row).Cells(3).Value = DateDue
            dgv.Rows(row).Cells("colTime").Value = Now.ToString()
            dgv.Rows(row).Cells("colStatus").Value = ""
            row += 1
            _ShowStat()
            Return True
        Catch ex As Exception
            Return False
        Finally
            If cn IsNot Nothing Then cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' CheckNeededFiles has to run before ReadOfflineDBfile, so that offline.mdb exists before it
    ''' is read.
    ''' </summary>
    Public Sub Start(Optional ByVal Show_me As Boolean = False)
        Opt.Options.GetForm(Me)
        CheckNeededFiles()
        If Show_me Then Me.Show()
        ReadOfflineDBfile()
        _ShowStat()
    End Sub

    ''' <summary>
    ''' Only ever sets the pending flag, never clears it, and shows the queue length.
    ''' </summary>
    Private Sub _ShowStat()
        If dgv.RowCount > 0 Then OfflineTransactionsPending = True
        lblPending.Text = CStr(dgv.RowCount)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from every Transactions row and reads columns by position, so it depends
    ''' on the table's column order. Indices 1 and 2 are swapped so that patron lands in cell 1 and
    ''' item in cell 2.
    ''' </summary>
    Private Sub ReadOfflineDBfile()
        Dim str As String = "offline.mdb"
        Dim strconn As String = DataFolder & str
        Dim reader As OleDbDataReader
        Dim strSQL As String = ""
        Dim cn As OleDbConnection = Nothing
        Try
            cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strconn & ";")
            cn.Open()
            strSQL = "select * from transactions "
            Dim command As New OleDbCommand(strSQL, cn)
            reader = command.ExecuteReader
            dgv.Rows.Clear()
            Do While reader.Read
                Dim row As Integer = dgv.RowCount
                dgv.Rows.Insert(row, 1)
                dgv.Rows(row).Cells(0).Value = reader(0)
                dgv.Rows(row).Cells(1).Value = reader(2)
                dgv.Rows(row).Cells(2).Value = reader(1)
                dgv.Rows(row).Cells(3).Value = reader(4)
                Dim tmp As String = ""
                Try
                    tmp = CStr(reader("SentToILS"))
                    ' Short stored values become "", which marks the row unsent. The stored 0
                    ' reads as "0" (length 1) and is cleared, while "Blocked" (7 characters) is
                    ' kept.
                    If tmp.Length < 4 Then tmp = ""
                Catch ex As Exception
                End Try
                dgv.Rows(row).Cells("colStatus").Value = tmp
                dgv.Rows(row).Cells("colTime").Value = reader("TimeOfCheckout")
                row += 1
            Loop
        Catch ex As Exception

        End Try
        cn.Close()
    End Sub

    ''' <summary>
    ''' Each database is created from its template only when missing. The usage template seeds two
    ''' separate files.
    ''' </summary>
    Private Sub CheckNeededFiles()
        CheckFile("itemstatus_template.mdb", "itemstatus.mdb")
        CheckFile("offline_template.mdb", "offline.mdb")
        CheckFile("patronstatus_template.mdb", "patronstatus.mdb")
        CheckFile("usage_template.mdb", "usage.mdb")
        CheckFile("usage_template.mdb", "usagemaster.mdb")
    End Sub

    Private Sub CheckFile(ByVal EmbeddedName As String, ByVal SaveAsName As String)
        If System.IO.File.Exists(DataFolder & SaveAsName) = False Then
            Try
                ExtractEmbedded(EmbeddedName, SaveAsName)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The resource name is the assembly name, a dot, and the file name. For an assembly named
    ''' GalviRio this gives "GalviRio.offline_template.mdb".
    ''' </summary>
    Public Sub ExtractEmbedded(ByVal EmbeddedName As String, ByVal SaveAsName As String)
        Dim assemblyFullName As String = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name.ToString
        Dim ioS As System.IO.Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(assemblyFullName & "." & EmbeddedName)

        If ioS Is Nothing Then
            MsgBox("Unable to find: " & EmbeddedName & vbCrLf & "Be Sure " & EmbeddedName & " Property Build Action is set to Embedded Resource" & vbCrLf & "Another reason can be that the Project Root Namespace is not the same as the Assembly Name")
            Exit Sub
        End If
        If ioS.CanRead Then
            ' The array has Length+1 slots, and the loop below writes indices 0 to Length-1, so
            ' exactly the resource's length is written.
            Dim Bt() As Byte = New Byte(CInt(ioS.Length)) {}
            ioS.Read(Bt, 0, CInt(ioS.Length))
            Dim st As String = DataFolder & SaveAsName
            Dim fl As New System.IO.FileStream(st, IO.FileMode.OpenOrCreate)
            Dim bw As New System.IO.BinaryWriter(fl)
            For x As Integer = 0 To UBound(Bt) - 1
                bw.Write(Bt(x))
            Next
            bw.Close()
            On Error Resume Next
        End If
        ioS.Close()

    End Sub
    ''' <summary>
    ''' CurrentIndex is the grid row of the request in flight. tmrOffwaiting holds that request's
    ''' token.
    ''' </summary>
    Private CurrentIndex As Integer
    Private tmrOffdivide As Double
    Private tmrOffwaiting As String
    Private tmrSayHelloToServer As Double = 100
    Private Const status_sending As String = "Sending"
    Private Const status_tries As String = "Tries"
    Private Const status_blocked As String = "Blocked"
    ''' <summary>
    ''' Sends at most one row per call: the first whose status is empty, "Sending" or contains
    ''' "Tries". Blocked rows are skipped. Returns a token made of "F" and the row index, e.g. "F3",
    ''' or "" if no row qualifies.
    ''' </summary>
    Public Function Send() As String
        Send = ""
        For row = 0 To dgv.RowCount - 1
            Dim r As DataGridViewRow = dgv.Rows(row)
            Dim status As String = ""
            Try
                status = r.Cells("colStatus").Value.ToString
            Catch ex As Exception
            End Try
            If status = "" Or status.Contains(status_sending) Or status.Contains(status_tries) Then
                Dim item As String = r.Cells("colItemID").Value.ToString
                Dim patron As String = r.Cells("colPatronID").Value.ToString
                Dim duedate As DateTime
                Try
                    duedate = CDate(r.Cells("colDateDue").Value.ToString)
                Catch ex As Exception
                    ' An unreadable due date falls back to the last tick of the day 28 days from
                    ' today, for example 23:59:59.9999999 on the 29th when sent on the 1st.
                    duedate = Now.Date.AddDays(29).AddTicks(-1)
                End Try
                Dim net As String = OffLineCheckOut(item, patron, duedate)
                Send = "F" & CStr(row)
                CurrentIndex = row
                FrmNetSip2.SIPsend(Send, net)
                ' Marking the row "Sending" lets the timer's success path and Delete find it again
                ' after the reply.
                r.Cells("colStatus").Value = status_sending
                Exit Function
            End If
        Next
    End Function
    ''' <summary>
    ''' Removes only the first row whose status is exactly "Sending" or contains "Tries". Its
    ''' database record is deleted by line number, and Val turns a non-numeric value into 0.
    ''' </summary>
    Public Sub Delete()
        For row = 0 To dgv.RowCount - 1
            Dim r As DataGridViewRow = dgv.Rows(row)
            Dim status As String = CStr(dgv.Rows(row).Cells("colStatus").Value)
            If status = status_sending Or status.Contains(status_tries) Then
                Dim tmp As Integer = CInt(Val(dgv.Rows(row).Cells("colLineNumber").Value))
                dgv.Rows.Remove(r)
                DeleteDBrecord(tmp)
                Exit For
            End If
        Next
        _ShowStat()
    End Sub

    Public Sub DeleteDBrecord(ByVal AutoID As Integer)
        Dim cn As OleDbConnection
        Dim strSQL As String = ""
        Dim StrP As String = "offline.mdb"
        Dim strConn As String = DataFolder & StrP
        Try
            cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strConn & ";")
            cn.Open()
            strSQL = "delete from Transactions "
            ' AutoID is an Integer, so concatenating it places only digits in the SQL.
            strSQL &= "where (AutoID=" & AutoID & ")"
            Dim command As New OleDbCommand(strSQL, cn)
            command.ExecuteNonQuery()
            cn.Close()
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub BtnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Send()
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Delete()
    End Sub

    Private Sub BtnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        frmImport.start()
    End Sub

    Private Sub BtnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        GotoFormCard()
    End Sub

    ''' <summary>
    ''' Saves this form's settings and brings the card screen back. Clearing IsShowing lets the
    ''' timer go idle once the card screen is also inactive.
    ''' </summary>
    Public Sub GotoFormCard()
        Opt.Options.SaveForm(Me)
        frmCard.Start()
        frmCard.Show()
        IsShowing = False
        Me.Hide()
    End Sub

    Private Sub LblSpeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Refresh and DoEvents paint the "Sending" message before the possibly slow mail call runs.
    ''' </summary>
    Private Sub BtnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        lblSending.Visible = True
        lblSending.Text = "Sending Email..."
        lblSending.Refresh()
        Application.DoEvents()
        EmailBlocksNewer()
    End Sub

    Dim EmailStatus As String = ""
    ''' <summary>
    ''' Fills the shared mail fields (Subject, Sendto, SendFrom, ccTo, myBody) and then calls ReportHome.
    ''' </summary>
    Private Function EmailBlocksNewer() As String
        ' EmailStatus is not changed later in this function, so it always returns "Sent Okay". The
        ' actual outcome appears through modEmailOffline.Status, which the timer shows.
        EmailStatus = "Sent Okay"
        Subject = ""
        Sendto = txtEmail.Text
        SendFrom = "kiosk@library.example"
        ccTo = ""
        Try
            If Opt.Options.DiagReportCopy Then ccTo = Opt.Options.DiagReportCopyEmail
            Dim desc As String = modEmailOffline.GetDesc()
            Subject = "Offline Transactions " & ComputerID & " " & desc
            Dim body As String = "The following offline transactions were blocked: " & vbCrLf
            For row = 0 To dgv.RowCount - 1
                Dim r As DataGridViewRow = dgv.Rows(row)
                Dim status As String = ""
                Try
                    status = r.Cells("colStatus").Value.ToString
                Catch ex As Exception
                End Try
                ' An error while reading one blocked row adds an "Error:" line to the body and the
                ' loop moves on to the next row.
                Try
                    If status.Contains(status_blocked) Then
                        body &= "-------------------------------------------------" & vbCrLf
                        Dim TimeStr As String = ""
                        Try
                            TimeStr = r.Cells("colTime").Value.ToString
                        Catch ex As Exception
                        End Try
                        body &= "Time: "
                        body &= TimeStr & "  "
                        Dim patron As String = r.Cells("colPatronID").Value.ToString
                        body &= "Patron: "
                        body &= patron & "  "
                        Dim item As String = r.Cells("colItemID").Value.ToString
                        body &= "Item: "
                        body &= item & vbCrLf
                    End If
                Catch ex As Exception
                    body &= vbCrLf
                    body &= "Error: " & ex.Message
                End Try
            Next
            modEmailOffline.myBody = body
            modEmailOffline.ReportHome(False)
        Catch ex As Exception
        End Try
        Return EmailStatus
    End Function


    ''' <summary>
    ''' Builds and sends the same report directly with System.Net.Mail, synchronously, and returns
    ''' "Sent Okay" or an "Err3:" (SMTP) or "Err2:" (other) message.
    ''' </summary>
    Private Function EmailBlocksOld() As String
        EmailStatus = "Sent Okay"
        Try
            Dim SendFrom As New MailAddress("kiosk@library.example")
            Dim Sendto As New MailAddress(txtEmail.Text)
            Dim mail As New MailMessage(SendFrom, Sendto)


            If Opt.Options.DiagReportCopy Then
                ' A bad CC address is recorded in modEmailDiags.StatusMsg but does not stop the
                ' main message.
                Try
                    Dim ccTo As New MailAddress(Opt.Options.DiagReportCopyEmail)
                    mail.CC.Add(ccTo)
                Catch ex As Exception
                    modEmailDiags.StatusMsg = "Error copying e-mail to '" & Opt.Options.DiagReportCopyEmail & "' " & ex.Message
                End Try
            End If

            Dim desc As String = modEmailOffline.GetDesc()


            mail.Subject = "Offline Transactions " & ComputerID & " " & desc
            Dim body As String = "The following offline transactions were blocked: " & vbCrLf
            For row = 0 To dgv.RowCount - 1
                Dim r As DataGridViewRow = dgv.Rows(row)
                Dim status As String = ""
                Try
                    status = r.Cells("colStatus").Value.ToString
                Catch ex As Exception
                End Try
                Try
                    If status.Contains(status_blocked) Then
                        body &= "-------------------------------------------------" & vbCrLf
                        Dim TimeStr As String = ""
                        Try
                            TimeStr = r.Cells("colTime").Value.ToString
                        Catch ex As Exception
                        End Try
                        body &= "Time: "
                        body &= TimeStr & "  "
                        Dim patron As String = r.Cells("colPatronID").Value.ToString
                        body &= "Patron: "
                        body &= patron & "  "
                        Dim item As String = r.Cells("colItemID").Value.ToString
                        body &= "Item: "
                        body &= item & vbCrLf
                    End If
                Catch ex As Exception
                    body &= vbCrLf
                    body &= "Error: " & ex.Message
                End Try
            Next

            mail.Body = body
            Dim mailsender As New SmtpClient("smtpout.secureserver.net")
            mailsender.Credentials = New System.Net.NetworkCredential("kiosk@vendor.example", "YOUR_SMTP_PASSWORD")
            mailsender.DeliveryMethod = SmtpDeliveryMethod.Network
            mailsender.Send(mail)
        Catch exSMTP As SmtpException
            EmailStatus = "Err3: " & exSMTP.Message & ".  " & exSMTP.Source _
            & ".  " & exSMTP.InnerException.Message

        Catch ex As Exception
            EmailStatus = "Err2: " & ex.Message
        End Try
        Return EmailStatus
    End Function

    Private Sub FrmOffline_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If FlagFullScreen Then
            If Opt.Options.DisplayMouse = False Then
                System.Windows.Forms.Cursor.Hide()
            End If
            FullScreen(Me)
        End If
        ' Puts the Send button just past the form's right edge, out of sight.
        btnSend.Left = Me.Width + 5
    End Sub

    Private Sub FrmOffline_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Static, so it keeps its value across calls. Since it is never reset, only the first
        ' close request is cancelled and turned into a return to the card screen; later ones leave
        ' Cancel untouched.
        Static InProgress As Boolean = False
        If InProgress = True Then Exit Sub
        InProgress = True

        GotoFormCard()
        e.Cancel = True

    End Sub
End Class
