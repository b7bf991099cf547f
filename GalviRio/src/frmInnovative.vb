' Looks up library patrons through the SierraWeb PatronIOService, both synchronously and
' asynchronously. FeePayment searches for a patron by barcode, attaches one fine payment, and
' submits it, passing any exception text back through Errmsg. LookupPatronType starts an
' asynchronous search on the shared Sw instance. Its completion handler sets Patrontype and
' Status, and Timer1 polls these to update lblStatus. Start must run before any lookup, because it
' attaches that completion handler.
Imports GalviRio.SierraWeb
Public Class frmInnovative
    ''' <summary>
    ''' Async lookups go through this one instance, so results arrive only through the
    ''' searchPatronsCompleted handler that Start attaches.
    ''' </summary>
    Public WithEvents Sw As New SierraWeb.PatronIOService
    Public Patrontype As String = ""
    Dim patron As New SierraWeb.Patron
    ''' <summary>
    ''' Holds "ready" before any lookup, "searching" while one is pending, and "done" once the
    ''' completion handler runs, even after an error.
    ''' </summary>
    Dim Status As String = "ready"

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        Dim PatronR As New SierraWeb.Patron
        Dim username, password As String
        username = "YOUR_USERNAME" 'some user defined in the Patron account configuration (you can configure more than one username)
        password = "YOUR_PASSWORD" 'the corresponding user password
        Dim inpPatron As New SierraWeb.Patron
        Dim sw1 As New SierraWeb.PatronIOService
        ' The query wraps the barcode as "b[...]", the same form FeePayment and LookupPatronType
        ' use.
        inpPatron = sw1.searchPatrons(username, password, "b[29999000000001]")
        Dim tmpID As String = inpPatron.patronID

        Dim tmpstring As String = ""
        For i As Integer = 1 To inpPatron.patronFields.Length - 1
            tmpstring &= inpPatron.patronFields(i).fieldTag & " " & inpPatron.patronFields(i).marcTag & inpPatron.patronFields(i).value & vbCrLf
        Next


    End Sub

    ''' <summary>
    ''' Returns True only when both the search and payPatronFine finish without throwing. On either
    ''' failure, Errmsg gets the exception message and the result is False. On success, Errmsg is
    ''' left as the caller passed it.
    ''' </summary>
    Public Function FeePayment(ByVal PatronBarcode As String, ByVal Amount As Integer, ByRef Errmsg As String) As Boolean

        Dim PatronR As New SierraWeb.Patron
        Dim username, password As String
        username = "YOUR_USERNAME" 'some user defined in the Patron account configuration (you can configure more than one username)
        password = "YOUR_PASSWORD" 'the corresponding user password
        Dim inpPatron As New SierraWeb.Patron
        Dim sw1 As New SierraWeb.PatronIOService()
        ' Timeout is in milliseconds, so each call on sw1 may wait up to 15 seconds.
        sw1.Timeout = 15000
        Try
            inpPatron = sw1.searchPatrons(username, password, "b[" & PatronBarcode & "]")
        Catch ex As Exception
            Errmsg = ex.Message
            Return False
        End Try

        Dim tmpID As String = inpPatron.patronID

        Dim tmpstring As String = ""

        For i As Integer = 1 To inpPatron.patronFields.Length - 1
            tmpstring &= inpPatron.patronFields(i).fieldTag & " " & inpPatron.patronFields(i).marcTag & inpPatron.patronFields(i).value & vbCrLf
        Next
        ' An upper bound of 0 gives a one-element array, so exactly one payment element is sent.
        Dim f(0) As SierraWeb.FinePaymentElement
        Dim f1 As New SierraWeb.FinePaymentElement
        f1.amount = Amount
        f1.initials = "SC2"
        f1.invoice = "00"
        f1.type = ""
        f(0) = f1
        ' The payment rides on the patron object returned by the search, so payPatronFine receives
        ' that record with the payment attached.
        inpPatron.finePayment = f

        Dim patron As New SierraWeb.Patron
        Try
            sw1.payPatronFine(username, password, inpPatron)
        Catch ex As Exception
            Errmsg = ex.Message
            Return False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Returns at once, and the patron type arrives later through LookupPatron_completed.
    ''' Patrontype is cleared first so the label never shows a value from an earlier lookup.
    ''' </summary>
    Public Sub LookupPatronType(PatronBarcode As String)

        lblStatus.Text = "Searching..."
        Status = "searching"
        Timer1.Enabled = True
        Patrontype = ""

        Dim username, password As String
        username = "YOUR_USERNAME"
        password = "YOUR_PASSWORD"

        Sw.searchPatronsAsync(username, password, "b[" & PatronBarcode & "]")

    End Sub

    ''' <summary>
    ''' Runs when the search started in LookupPatronType finishes. Only the first field tagged "47"
    ''' decides: "20" gives "staff", any other value "patron"; with no such field, or when the
    ''' search failed, Patrontype stays "".
    ''' </summary>
    Private Sub LookupPatron_completed(ByVal sender As Object, ByVal e As SierraWeb.searchPatronsCompletedEventArgs)
        Status = "done"
        ' Status is already "done" here, so after an error the timer stops and the label reads
        ' "done" with an empty type.
        If e.Error IsNot Nothing Then Exit Sub
        patron = e.Result
        For i As Integer = 1 To patron.patronFields.Length - 1
            If patron.patronFields(i).fieldTag = "47" Then
                Dim fieldValue As String = patron.patronFields(i).value
                ' The comparison is exact, so a value such as "020" gives "patron".
                If fieldValue = "20" Then
                    Patrontype = "staff"
                    Exit Sub
                Else
                    Patrontype = "patron"
                    Exit Sub
                End If

            End If
        Next

    End Sub

    Sub Start(Optional Show_me As Boolean = False)
        If Show_me Then
            Me.Show()
            ' The location is set after Show, placing the window at x 1024 on the top edge.
            Me.Location = New Point(1024, 0)
        End If
        AddHandler Sw.searchPatronsCompleted, AddressOf LookupPatron_completed

    End Sub

    Private Sub BtnPatronCard_Click(sender As System.Object, e As System.EventArgs) Handles btnPatronCard.Click
        Dim PatronBarcode As String = "29999000000002"
        LookupPatronType(PatronBarcode)

    End Sub

    Private Sub BtnStaffCard_Click(sender As System.Object, e As System.EventArgs) Handles btnStaffCard.Click
        Dim PatronBarcode As String = "29999000000003"
        LookupPatronType(PatronBarcode)
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        lblStatus.Text = Status & " " & Patrontype
        ' Once the handler has set "done", this tick shows the final text, for example "done
        ' staff", and then stops polling.
        If Status.ToLower = "done" Then
            Timer1.Enabled = False
        End If


    End Sub


End Class
