''' <summary>
''' Turns card-reader reports from two USB handlers, Usb and Usb2, into cardholder name, expiry and
''' card number, and exposes them in public fields. Arrival and removal events from either handler
''' set the shared _DeviceFound flag. Each data event stores the latest raw report in newdatabytes
''' and raises internaldataready. tmrShowData, which Start enables, then parses that report on the
''' form's thread and sets _Dataready only after every check passes. Both handlers write to the same
''' buffer and flag, so a report that arrives before the next tick replaces the one still waiting.
''' </summary>
Public Class frmCreditCardMagtek
    Public _DeviceFound As Boolean = False
    Public _Dataready As Boolean = False
    Public _Track1data As String = ""
    Public _Track2data As String = ""
    Public _CardNumber As String = ""
    Public _CardNumberMasked As String = ""
    Public _FullName As String = ""
    Public _FirstName As String = ""
    Public _LastName As String = ""
    Public _ExpMonth As String = ""
    Public _ExpYear As String = ""
    Public _Expired As Boolean = False

    ''' <summary>
    ''' Handoff between the data handlers and the timer tick: the handlers fill these, and the tick
    ''' consumes them and clears the flag.
    ''' </summary>
    Private internaldataready As Boolean = False
    Private newdata As String = ""
    Private newdatabytes As Byte()

    Private Card_Inserted As Boolean = False

    Private DataCount As Integer

    ''' <summary>
    ''' Show creates the window handle, so OnHandleCreated registers both USB handlers and WndProc
    ''' starts receiving messages; the form then stays hidden unless Show_me is True, when it is
    ''' placed at a fixed screen position and kept on top.
    ''' </summary>
    Public Sub Start(Optional ByVal Show_me As Boolean = False)

        Me.Show()
        Me.Visible = False
        If Show_me Then
            Me.Visible = True
            Me.TopMost = True
            Me.Location = New Point(1025, 0)
        End If
        Me.tmrShowData.Enabled = True

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Usb_OnDeviceArrived(ByVal sender As Object, ByVal e As EventArgs) _
            Handles Usb.OnDeviceArrived
    End Sub

    Private Sub Usb2_OnDeviceArrived(ByVal sender As Object, ByVal e As EventArgs) _
           Handles Usb2.OnDeviceArrived
    End Sub

    Private Sub Usb_OnDeviceRemoved(ByVal sender As Object, ByVal e As EventArgs) _
            Handles Usb.OnDeviceRemoved
        ' When called off the UI thread, this re-invokes itself on the UI thread; that second call
        ' finds InvokeRequired False and does nothing more.
        If Me.InvokeRequired Then
            Me.Invoke(New EventHandler(AddressOf Usb_OnDeviceRemoved), New Object() {sender, e})
        End If
    End Sub

    Private Sub Usb2_OnDeviceRemoved(ByVal sender As Object, ByVal e As EventArgs) _
       Handles Usb2.OnDeviceRemoved
        If Me.InvokeRequired Then
            Me.Invoke(New EventHandler(AddressOf Usb2_OnDeviceRemoved), New Object() {sender, e})
        End If
    End Sub

    Private Sub Usb_OnSpecifiedDeviceArrived(ByVal sender As Object, ByVal e As EventArgs) _
            Handles Usb.OnSpecifiedDeviceArrived
        lb_message.Items.Add("My device was found")
        _DeviceFound = True
    End Sub

    Private Sub Usb2_OnSpecifiedDeviceArrived(ByVal sender As Object, ByVal e As EventArgs) _
            Handles Usb2.OnSpecifiedDeviceArrived
        lb_message2.Items.Add("My device was found")
        _DeviceFound = True
    End Sub

    Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
        MyBase.OnHandleCreated(e)
        ' Both handlers register the same form handle, so device notifications for this window
        ' reach each of them.
        Usb.RegisterHandle(Me.Handle)
        Usb2.RegisterHandle(Me.Handle)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Every message goes to both handlers before the default processing.
        Usb.ParseMessages(m)
        Usb2.ParseMessages(m)
        MyBase.WndProc(m)
    End Sub

    Private Sub Usb_OnSpecifiedDeviceRemoved(ByVal sender As Object, ByVal e As EventArgs) _
    Handles Usb.OnSpecifiedDeviceRemoved
        ' List box and field updates are marshalled to the UI thread; only the call made on that
        ' thread logs the removal and clears _DeviceFound.
        If Me.InvokeRequired Then
            Me.Invoke(New EventHandler(AddressOf Usb_OnSpecifiedDeviceRemoved), New Object() {sender, e})
        Else
            lb_message.Items.Add("My device was removed")
            _DeviceFound = False
        End If
    End Sub

    Private Sub Usb2_OnSpecifiedDeviceRemoved(ByVal sender As Object, ByVal e As EventArgs) _
    Handles Usb2.OnSpecifiedDeviceRemoved
        If Me.InvokeRequired Then
            Me.Invoke(New EventHandler(AddressOf Usb2_OnSpecifiedDeviceRemoved), New Object() {sender, e})
        Else
            lb_message2.Items.Add("My device was removed")
            _DeviceFound = False
        End If
    End Sub

    Private Sub Usb_OnDataRecieved(ByVal sender As Object, ByVal args As UsbLibrary.DataRecievedEventArgs) _
             Handles Usb.OnDataRecieved

        ' Each byte is written as three decimal digits plus a space, so 7 becomes "007 ", 45
        ' becomes "045 " and 200 stays "200 ". Parsing uses newdatabytes, not this text.
        Dim datastring As String = "Data: "
        newdatabytes = args.data
        For Each item As Byte In args.data
            If item.ToString.Length = 1 Then
                datastring &= "00"
            End If
            If item.ToString.Length = 2 Then
                datastring &= "0"
            End If
            datastring &= item.ToString & " "
        Next

        newdata = datastring
        ' The flag is set only after both buffers are assigned, so the tick never sees the flag
        ' without the new bytes.
        internaldataready = True
    End Sub

    Private Sub Usb2_OnDataRecieved(ByVal sender As Object, ByVal args As UsbLibrary.DataRecievedEventArgs) _
    Handles Usb2.OnDataRecieved

        Dim datastring As String = "Data: "
        newdatabytes = args.data
        For Each item As Byte In args.data
            If item.ToString.Length = 1 Then
                datastring &= "00"
            End If
            If item.ToString.Length = 2 Then
                datastring &= "0"
            End If
            datastring &= item.ToString & " "
        Next

        newdata = datastring
        internaldataready = True
    End Sub


    Private Sub TmrShowData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrShowData.Tick
        'Show the current data incoming
        'when a new sample was added in Usb_OnDataRecieved procedure
        If internaldataready Then

            ' Clears any message left by the previous report before this one is checked.
            ReportError("")
            DataCount += 1

            txtRxData.Clear()
            internaldataready = False

            Dim dataarray() As Byte

            dataarray = newdatabytes

            ' A report longer than 338 bytes carries a status byte at index 338, and its lowest
            ' bit marks an inserted card. For example, status 5 gives 5 And 1 = 1, so the report
            ' is treated as an insert and parsing stops. Shorter reports are treated as swipes.
            If dataarray.Length > 338 Then
                Dim status As Integer

                status = dataarray(338)
                Dim cardinserted As Integer = status And &H1

                If cardinserted Then
                    Card_Inserted = True
                    lblInserted.Text = "Card Inserted"
                    ReportError("Data not used on insert")
                    Exit Sub
                Else
                    Card_Inserted = False
                    lblInserted.Text = "Card Removed"
                End If
            Else
                lblInserted.Text = "Card Swiped"
            End If

            ' Rejects short reports before the length bytes at indexes 4 and 5 are read.
            If (dataarray.Length < 15) Then
                ReportError("Data is missing")
                Exit Sub
            End If


            'Check for valid Track1 data
            Dim Track1Len As Integer
            ' Byte 4 holds the Track 1 length, and the track text starts at index 8. Track 2 uses
            ' byte 5 and index 118.
            Track1Len = dataarray(4)

            Dim track As String

            track = ""

            If Track1Len < 10 Then
                ReportError("Track 1 read error")
                Exit Sub
            Else
                'Extract the Track1 Data
                For pp = 0 To Track1Len - 1
                    track &= Chr(dataarray(8 + pp))
                Next
                ' Drops the first and last characters, so a length of 12 keeps characters 2
                ' through 11.
                track = Mid(track, 2, Track1Len - 2)
                _Track1data = track

                txtRxData.AppendText(_Track1data & vbCrLf)
            End If

            'Check for valid Track2 data
            Dim Track2Len As Integer
            Track2Len = dataarray(5)

            Dim track2 As String = ""
            Dim track2full As String = ""

            If Track2Len < 10 Then
                ReportError("Track 2 read error")
                Exit Sub
            Else
                'Extract the Track2 Data
                For pp = 0 To Track2Len - 1
                    track2full &= Chr(dataarray(118 + pp))
                Next
                ' frmNet receives the untrimmed Track 2 text before the Track 1 name and Track 2
                ' card-number checks run, so it is called even when those later checks fail.
                frmNet.InsertPatronID(track2full)
                track2 = Mid(track2full, 2, Track2Len - 2)
                _Track2data = track2
                txtRxData.AppendText(track2full & vbCrLf)
            End If

            Dim owner As String = ""
            Dim start As Integer = 0
            Dim finish As Integer = 0

            Try

                ' The name sits between the first and second '^', and the expiry follows as YYMM.
                ' For "...^DOE/JOHN^2605...", the year is "26" and the month is "05". With no
                ' second '^', Mid gets a negative length and throws, which is reported as a format
                ' error.
                start = InStr(track, "^") + 1
                finish = InStr(start, track, "^")
                owner = Mid(track, start, finish - start)
                _ExpYear = Mid(track, finish + 1, 2)
                _ExpMonth = Mid(track, finish + 3, 2)

                _Expired = TestExpired(_ExpYear, _ExpMonth)

            Catch exp As Exception
                ReportError("Track 1 format error")
                Exit Sub
            End Try


            _FullName = owner
            Dim first As String = owner
            Dim last As String = owner
            Dim mark As Integer

            ' "DOE /JOHN" gives last name "DOE" and first name "JOHN". Without a "/", both hold
            ' the whole name.
            mark = InStr(owner, "/")
            If Not mark = 0 Then
                last = Mid(owner, 1, mark - 1).Trim()
                first = Mid(owner, mark + 1).Trim()
            End If

            _FirstName = first
            _LastName = last

            '16 digit card number
            Dim cardno As String = ""
            Dim codepos As Integer
            ' The card number is everything before the first "=" in the trimmed Track 2 text, and
            ' a missing "=" rejects the report.
            codepos = InStr(track2, "=")
            If codepos = 0 Then
                ReportError("Track 2 format error")
                Exit Sub
            End If
            cardno = Mid(track2, 1, codepos - 1)
            _CardNumber = cardno
            ' Shows characters 13 to 16, so "1234567812345678" becomes "**** **** **** 5678". A
            ' shorter number shows fewer digits, or none.
            _CardNumberMasked = "**** **** **** " & Mid(_CardNumber, 13, 4)

            'Set value on properties
            _Dataready = True

        End If

    End Sub

    ''' <summary>
    ''' Builds "20" &amp; year &amp; month, for example "2605", into "202605", and compares it as a
    ''' string with the current month in yyyyMM form. The comparison is an ordinary string
    ''' comparison, so it follows date order only when both values are six digits. An expiry equal
    ''' to the current month counts as not expired.
    ''' </summary>
    Public Function TestExpired(ByVal year As String, ByVal month As String) As Boolean
        'in year we expect 2 digits
        'in month we expect 2 digits 05 06 12 etc

        Dim retexpired As Boolean = False
        Dim strnow As String
        strnow = Format(Now, "yyyyMM")

        If ("20" & year & month >= strnow) Then
            retexpired = False
        Else
            retexpired = True
        End If

        Return retexpired

    End Function


    ''' <summary>
    ''' Every failure path calls this before returning, and an empty string clears the label.
    ''' </summary>
    Public Sub ReportError(ByVal errm As String)
        lblError.Text = errm
    End Sub

    Private Sub FrmSniffer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
