' Runs the card-authorization screen for a payment. Start loads the swiped cardholder's masked
' number and name from frmCreditCardMagtek, clears the result fields and enables the timers. A
' tick-driven state machine then calls Authorize, which posts the amount and track data as form
' fields to the configured gateway URL and parses the pipe-delimited reply into the public result
' fields. On approval a one-item receipt is printed; on decline the reason and an exit button are
' shown. After a countdown of ticks the form stops its timers and hands control back to frmCard.
Option Explicit On
Option Strict Off

Imports System
Imports System.Net
Imports System.IO

Public Class frmCreditAuthorize

#Region "Form variables"

    ''' <summary>
    ''' Current step of the tick-driven flow; Start sets it to s1, and s0 means the flow has
    ''' finished.
    ''' </summary>
    Dim State As States
    Enum States
        s0_inactive = 0
        s1_startauthorization = 1
        s2_waitforauthorization = 2
        s3_print = 3
        s4_showstatus = 4
    End Enum

    ''' <summary>
    ''' Ticks left in the status display before returning to frmCard: 10 after approval, 100 after
    ''' decline.
    ''' </summary>
    Dim waitabit_counter As Integer = 0
    Public ScreenTimeOut As Double = 60
    ''' <summary>
    ''' True only while Authorize_NewThread is running; the s2 state polls it.
    ''' </summary>
    Public _AuthorizationInProgress As Boolean = False
    Public _ResponseCode As Integer = 0
    Public _Approved As Boolean = False
    Public _ReasonCode As String
    Public _ReasonText As String
    Public _AuthCode As String
    Public _TransactionID As String
    Public _CardNumber As String
    Public _CardType As String
    Private Initializing As Boolean = True
    Private ProgPercent As Integer = 0

#End Region

#Region "State machine"

    ''' <summary>
    ''' Each tick advances at most one step. In s1, Authorize runs synchronously, so the switch to
    ''' s2 happens only after the request has finished and the flag is already False; the next tick
    ''' then shows the result. In s4 the counter is checked before it is decremented, so a value of
    ''' 10 gives ten decrements and the handoff on the eleventh tick (101 ticks for a decline).
    ''' </summary>
    Private Sub TmrStateMachine_Tick(sender As System.Object, e As System.EventArgs) Handles tmrStateMachine.Tick
        Select Case State
            Case States.s1_startauthorization
                lblAuthorizing.Visible = True
                Authorize()
                State = States.s2_waitforauthorization
            Case States.s2_waitforauthorization
                ' While a request is still flagged as running, the tick waits without changing
                ' state.
                If _AuthorizationInProgress = True Then
                Else
                    lblAuthorizing.Visible = False
                    ProgBar.Visible = False
                    If _Approved = True Then
                        lblReasonText.Text = _ReasonText
                        ' The receipt prints before the countdown starts, so it comes out while
                        ' the approval text is on screen.
                        MyPrint()
                        waitabit_counter = 10
                        State = States.s4_showstatus
                    Else
                        ' Only a decline offers the exit button, so the user can leave before the
                        ' longer countdown ends.
                        btnExit.Visible = True
                        lblReasonText.Text = _ReasonText
                        lblReasonText.Visible = True
                        waitabit_counter = 100
                        State = States.s4_showstatus
                    End If
                End If
            Case States.s4_showstatus
                If waitabit_counter < 1 Then
                    State = States.s0_inactive
                    GotoFormCard()
                Else
                    waitabit_counter -= 1
                End If
            Case Else
        End Select
    End Sub

#End Region

#Region "Methods: start, initialize, exit, timein"
    ''' <summary>
    ''' Resets the result fields so an earlier transaction's approval or codes cannot carry over.
    ''' _ReasonCode is a String, so the 0 is stored as "0" under Option Strict Off.
    ''' </summary>
    Public Sub Cleardata()
        _ResponseCode = 0
        _Approved = False
        _ReasonCode = 0
        _ReasonText = ""
        _AuthCode = ""
        _TransactionID = ""
        _CardNumber = ""
        _CardType = ""
    End Sub

    ''' <summary>
    ''' Call this for each transaction. It reads the card data captured by frmCreditCardMagtek,
    ''' resets the progress bar and results, enables the timers, and sets State to s1 so the next
    ''' tick begins authorization.
    ''' </summary>
    Public Sub Start()
        Initializing = True

        btnExit.Visible = False
        lblReasonText.Visible = False
        Cleardata()
        ProgPercent = 0
        ProgBar.Value = 0

        lblAccount.Text = frmCreditCardMagtek._CardNumberMasked
        lblName.Text = frmCreditCardMagtek._FirstName & " " & frmCreditCardMagtek._LastName

        TimersInitialize()
        ProgBar.Visible = True
        State = States.s1_startauthorization

        Initializing = False

    End Sub

#End Region

#Region "button handlers"

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        TimersStopForScreenExit()
        GotoFormCard()
    End Sub

    ''' <summary>
    ''' Timers are stopped first so no later tick re-enters the state machine after the screen is
    ''' left; frmCard is restarted and shown before this form hides.
    ''' </summary>
    Public Sub GotoFormCard()
        TimersStopForScreenExit()
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
        frmCard.Show()
    End Sub

#End Region

#Region "tmrTimeout code"

    Private Sub TimersStopForScreenExit()
        tmrTimeout.Enabled = False
        tmrStateMachine.Enabled = False
        tmrProgress.Enabled = False
    End Sub

    Private Sub TimersInitialize()
        tmrTimeout.Enabled = True
        tmrStateMachine.Enabled = True
        tmrProgress.Enabled = True
    End Sub

    Private Sub BtnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GotoFormCard()
    End Sub

    ''' <summary>
    ''' Loops the bar from 1 to 99 as an activity indicator, not real progress. At 100 the counter
    ''' resets to 0, and the bar keeps 99 until the next tick shows 1.
    ''' </summary>
    Private Sub TmrProgress_Tick(sender As System.Object, e As System.EventArgs) Handles tmrProgress.Tick
        ProgPercent += 1
        If ProgPercent < 100 Then
            ProgBar.Value = ProgPercent
        Else
            ProgPercent = 0
        End If

    End Sub

#End Region

#Region "States"

#End Region

    Public Sub Authorize()
        ' --------------------------------------------------------------------------
        ' Authorize (and settle) a credit card via Authorize.NET
        '
        ' Result: if successful in reaching Authorize.NET site, the following
        ' globals will be set to non-NULL values:
        '  _Approved: authorization was successful
        '  _ReasonText: text from Authorize.NET on the transaction
        '  _TransactionID: Authorize.NET transaction id.
        '            (_Approved will be FALSE if some type of failure occurs,
        '             either physical or Authorize failure).
        ' --------------------------------------------------------------------------


        _AuthorizationInProgress = True

        ' Runs on the calling thread; Authorize_NewThread clears the flag at its end whether it
        ' succeeds or fails.
        Authorize_NewThread()

    End Sub

    ''' <summary>
    ''' Builds the gateway request from the Opt.CreditCard settings, the confirmed amount and the
    ''' raw track 1 and 2 data, posts it as a form body, and maps the reply. Any failure along the
    ''' way, such as a network error, a short reply or a non-numeric code, is caught and reported as
    ''' response code 5 with the exception message, leaving _Approved False.
    ''' </summary>
    Public Sub Authorize_NewThread()

        Try

            'set up the connection
            Dim post_url = "https://test.authorize.net/gateway/transact.dll"
            Dim post_values As New Dictionary(Of String, String)
            post_values.Add("x_cpversion", "1.0")

            'log into the account 
            If Opt.CreditCard.TestMode = True Then
                post_values.Add("x_test_request", "1")
            End If

            ' The alternate account replaces login, key and URL together, so the credentials and
            ' the endpoint always come from the same set.
            If Opt.CreditCard.UseAlternateAccount = True Then
                post_values.Add("x_login", Opt.CreditCard.AlternateAPIlogin)
                post_values.Add("x_tran_key", Opt.CreditCard.AlternateTransactionKey)
                post_url = Opt.CreditCard.AlternatePostURL
            Else
                post_values.Add("x_login", Opt.CreditCard.APIloginID)
                post_values.Add("x_tran_key", Opt.CreditCard.TransactionKey)
                post_url = Opt.CreditCard.PostURL
            End If

            ' These request a reply delimited by "|", which the parsing below depends on; the
            ' delimiter is read back from this dictionary.
            post_values.Add("x_delim_data", "TRUE")
            post_values.Add("x_delim_char", "|")
            post_values.Add("x_market_type", "2")
            post_values.Add("x_device_type", "3")
            post_values.Add("x_response_format", "1")

            'Swipe data
            post_values.Add("x_amount", frmCreditConfirm._Amount)
            post_values.Add("x_track1", frmCreditCardMagtek._Track1data)
            post_values.Add("x_track2", frmCreditCardMagtek._Track2data)

            post_values.Add("x_type", "AUTH_CAPTURE")
            post_values.Add("x_description", "Library Self Check")


            'this section takes the input fields and converts them to the proper format
            'for an http request (use "&" to separate the values and "=" to assign the value to
            'the dictionary key)

            Dim post_string = ""
            For Each key_value In post_values
                post_string &=
                  key_value.Key & "=" & key_value.Value & "&"
            Next
            ' Drops the trailing "&" left by the loop. The dictionary always has entries, so there
            ' is always one to remove; for example, "a=1&b=2&" becomes "a=1&b=2".
            post_string = Strings.Left(post_string, Len(post_string) - 1)


            ' the following code will take a dictionary of name value pairs and
            ' POST them to a url.  The response will be provided as well
            ' set up our request
            Dim request As HttpWebRequest =
                WebRequest.Create(post_url)

            ' Set up the request properties.
            With request
                .Method = "POST"
                .ContentLength = post_string.Length
                .ContentType = "application/x-www-form-urlencoded"

                ' send the POST values as the request stream
                With New StreamWriter(.GetRequestStream())
                    .Write(post_string)
                    ' Closing the writer flushes the body and ends the request stream before
                    ' GetResponse is called.
                    .Close()
                End With
            End With

            ' get the response
            Dim response As HttpWebResponse = request.GetResponse

            ' the response stream is an HTML document, so use
            ' an appropriate stream reader to read it
            Dim sr As New StreamReader(response.GetResponseStream())
            Dim str As String = sr.ReadToEnd()
            sr.Close()

            'Process string
            Dim responseFields() As String = Split(str, post_values("x_delim_char"))

            'The Fields
            _ResponseCode = responseFields(1)
            ' Like the response code just before, these are zero-based positions in the split
            ' reply, so the reply needs at least 22 pieces. A shorter one throws here and lands in
            ' the Catch, and any fields already assigned keep their values.
            _ReasonCode = responseFields(2)
            _ReasonText = responseFields(3)
            _AuthCode = responseFields(4)
            _TransactionID = responseFields(7)
            _CardNumber = responseFields(20)
            _CardType = responseFields(21)

            'setting Approve for printing
            If _ResponseCode = 1 Then
                ' Only a response code of 1 approves; any other value leaves _Approved False, as
                ' set by Cleardata.
                _Approved = True
            End If

            'Error Handling
        Catch ex As Exception
            ' 5 marks a local failure. _ReasonText carries the exception message, which the s2
            ' state then shows as the decline reason.
            _ResponseCode = 5
            _ReasonText = ex.Message

        End Try
        ' Cleared outside the Try so the waiting state is released on success and failure alike.
        _AuthorizationInProgress = False
    End Sub

    Sub MyPrint()
        ' Replaces the shared current item list with one entry carrying the amount, card type,
        ' card number and auth code before the receipt is printed.
        sip.item.item.currentitemlist.Clear()
        Dim it As sip.item.item.Sip2item = New sip.item.item.Sip2item() With {
                                            .id = "CC",
                                            .price = frmCreditConfirm._Amount,
                                            .title = "Donation ",
                                            .message = _CardType & " " & _CardNumber,
                                            .properties = "Auth Code: " & _AuthCode
                                        }
        sip.item.item.currentitemlist.Add(it)

        PrintFeePaidReceipt.PrintReceipt()
    End Sub

    Private Sub FrmCreditAuthorize_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The cursor is hidden only in full-screen mode when the options turn the mouse display
        ' off.
        If FlagFullScreen = True Then
            If Opt.Options.DisplayMouse = False Then
                System.Windows.Forms.Cursor.Hide()
            End If
            FullScreen(Me)
        End If
    End Sub


End Class
