''' <summary>
''' Composes SIP2-style request strings and passes each one to frmNet.SIPsend. Each button handler
''' first shows its own dialog and builds a message only when that dialog returns OK. A message is a
''' two-digit command code, then untagged fixed-width fields, then two-letter tagged fields each
''' closed by delimiter. Tagged values such as AO, AA and AB are read at send time from names
''' declared outside this class, with BK taken explicitly from modGlobals, so the dialog must close
''' before they are read. The status button is the only handler that sends without a dialog.
''' </summary>
Public Class frmEmulator
    Private Sub btnPatronStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPatronStatus.Click
        If dlgPatronStatus.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim x As String
            x = "23"
            x = x & "000" 'language
            x = x & FixDate(Now)
            ' From here on each field is a tag, its value and a delimiter, so variable-length
            ' values can be split apart. All tagged fields must come after the fixed fields, whose
            ' meaning depends only on their position.
            x = x & "AO" & AO & delimiter
            x = x & "AA" & AA & delimiter
            x = x & "AC" & AC & delimiter
            x = x & "AD" & AD & delimiter
            send(x)
        End If
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        If dlgLogin.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim x As String
            x = "93"
            ' These two one-character flags carry no tag, so shifting or dropping either one would
            ' misalign every fixed field after it.
            x = x & "0" 'uuid encoding
            x = x & "0" 'password encoding
            x = x & "CN" & CN & delimiter
            x = x & "CO" & CO & delimiter
            x = x & "CP" & CP & delimiter
            send(x)
        End If
    End Sub

    Sub send(ByVal a As String)
        ' Every handler sends through this one call, and nothing in this class adds framing,
        ' sequence numbers or checksums to the text.
        frmNet.SIPsend(a, False)
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so the buttons and dialogs that the Handles clauses refer
    ''' to exist before any click.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Returns exactly 18 characters: 8 for the date, 4 literal spaces, then 6 for a 24-hour time.
    ''' For example, 14:07:09 on the fifth of March ends in "0305    140709". Handlers append this
    ''' value with no tag, so its fixed length keeps the following fields in place.
    ''' </summary>
    Public Function FixDate(ByVal tt As Date) As String
        Return Format(tt, "yyyyMMdd    HHmmss")
    End Function
    Private Sub btnCheckOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckOut.Click
        If dlgCheckout.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim x As String
            x = "11"
            x = x & "Y" 'no block
            x = x & "Y" 'renewal
            x = x & FixDate(Now)
            ' The second timestamp is computed as seven days after now, so the due-date field is
            ' always one week ahead regardless of any dialog input.
            x = x & FixDate(Now.AddDays(7))
            x = x & "AO" & AO & delimiter
            x = x & "AA" & AA & delimiter
            x = x & "AB" & AB & delimiter
            x = x & "AC" & AC & delimiter
            x = x & "AD" & AD & delimiter
            send(x)
        End If
    End Sub

    Private Sub btnCheckin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckin.Click
        If dlgCheckIn.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim x As String
            x = "09"
            x = x & "N" 'no block
            x = x & FixDate(Now)
            ' Both fixed date fields receive the current time, one call each, so the two values
            ' can differ by a second if the clock ticks between the calls.
            x = x & FixDate(Now)
            x = x & "AP" & AP & delimiter
            x = x & "AO" & AO & delimiter
            x = x & "AB" & AB & delimiter
            x = x & "AC" & AC & delimiter
            send(x)
        End If
    End Sub

    Private Sub btnBlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlock.Click
        If dlgBlockPatron.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim x As String
            x = "01" 'block
            x = x & "N" 'no card
            x = x & FixDate(Now)
            x = x & "AO" & AO & delimiter
            x = x & "AL" & AL & delimiter
            x = x & "AA" & AA & delimiter
            x = x & "AC" & AC & delimiter
            send(x)
        End If
    End Sub

    Private Sub btnStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStatus.Click
        Dim x As String
        x = "99" 'status
        x = x & "0" 'status
        ' Fixed-width values with no tags and no delimiter, so the receiver reads them by position
        ' and their exact lengths matter.
        x = x & "120"
        x = x & "2.00"
        send(x)
    End Sub

    Private Sub btnPatronInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPatronInfo.Click
        If dlgPatronInfo.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim x As String
            x = "63" 'patron info
            x = x & "001" 'language
            x = x & FixDate(Now)
            ' Ten blanks fill a fixed-width field so that the tagged fields start at the expected
            ' offset.
            x = x & Space(10)
            x = x & "AO" & AO & delimiter
            x = x & "AA" & AA & delimiter
            x = x & "AD" & AD & delimiter
            send(x)
        End If
    End Sub

    Private Sub btnFeePaid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFeePaid.Click
        If dlgFeePaid.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim x As String
            x = "37" 'fee paid
            x = x & FixDate(Now)
            ' FeeType, PaymentType and CurrencyType are appended untagged, so each must already
            ' have the exact width its position expects, or BV and the later tags will be read
            ' from the wrong offset.
            x = x & FeeType
            x = x & PaymentType
            x = x & CurrencyType
            x = x & "BV" & BV & delimiter
            x = x & "AO" & AO & delimiter
            x = x & "AA" & AA & delimiter
            x = x & "CG" & CG & delimiter
            ' BK is qualified with modGlobals, unlike the other tags, so this resolves to that
            ' module's field even if another BK is in scope.
            x = x & "BK" & modGlobals.BK & delimiter
            send(x)
        End If
    End Sub

    Private Sub btnItemInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemInfo.Click
        If dlgItemInfo.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim x As String
            x = "17" 'item info
            x = x & FixDate(Now)
            x = x & "AO" & AO & delimiter
            x = x & "AB" & AB & delimiter
            x = x & "AC" & AC & delimiter
            send(x)
        End If
    End Sub

    Private Sub btnEndPatron_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndPatron.Click
        If dlgEndPatron.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim x As String
            x = "35" 'end patron session
            x = x & FixDate(Now)
            x = x & "AO" & AO & delimiter
            x = x & "AA" & AA & delimiter
            send(x)
        End If
    End Sub

    Private Sub btnItemStatusUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemStatusUp.Click
        If dlgItemStatusUpdate.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim x As String
            x = "19" 'item status update
            x = x & FixDate(Now)
            x = x & "AO" & AO & delimiter
            x = x & "AB" & AB & delimiter
            x = x & "AC" & AC & delimiter
            x = x & "CH" & CH & delimiter
            send(x)
        End If
    End Sub

    Private Sub btnPatronEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPatronEnable.Click
        If dlgPatronEnable.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim x As String
            x = "25" 'patron enable
            x = x & FixDate(Now)
            x = x & "AO" & AO & delimiter
            x = x & "AA" & AA & delimiter
            send(x)
        End If
    End Sub

    Private Sub btnHold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHold.Click
        If dlgHold.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim x As String
            x = "15" 'hold
            ' HoldMode is appended without a tag, so its length must match the fixed field that
            ' precedes the date.
            x = x & HoldMode 'hold mode
            x = x & FixDate(Now)
            ' BW passes through FixDate, so it must hold a Date; the resulting 18-character
            ' timestamp is sent as a tagged value.
            x = x & "BW" & FixDate(BW) & delimiter
            x = x & "BS" & BS & delimiter
            x = x & "BY" & BY & delimiter
            x = x & "AO" & AO & delimiter
            x = x & "AA" & AA & delimiter
            x = x & "AB" & AB & delimiter
            x = x & "AJ" & AJ & delimiter
            x = x & "AC" & AC & delimiter
            x = x & "BO" & BO & delimiter
            send(x)
        End If
    End Sub

    Private Sub btnRenew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenew.Click
        If dlgRenew.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim x As String
            x = "29" 'renew
            x = x & "Y" 'no block
            x = x & "Y" 'renewal
            x = x & FixDate(Now)
            ' Uses the same layout as checkout: two Y flags, the current time, and a date seven
            ' days later.
            x = x & FixDate(Now.AddDays(7))
            x = x & "AO" & AO & delimiter
            x = x & "AA" & AA & delimiter
            x = x & "AD" & AD & delimiter
            x = x & "AB" & AB & delimiter
            send(x)
        End If
    End Sub

    Private Sub btnRenewAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenewAll.Click
        If dlgRenewAll.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim x As String
            x = "65" 'renew all
            x = x & FixDate(Now)
            x = x & "AO" & AO & delimiter
            x = x & "AA" & AA & delimiter
            x = x & "AD" & AD & delimiter
            x = x & "AC" & AC & delimiter
            x = x & "BO" & BO & delimiter
            send(x)
        End If
    End Sub
End Class
