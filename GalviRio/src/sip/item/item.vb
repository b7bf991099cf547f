Namespace sip.item
Module item


    Public currentitemlist As List(Of Sip2item) = New List(Of Sip2item)
    Public previousitemlist As List(Of Sip2item) = New List(Of Sip2item)

    Public currentitem As Sip2item = New Sip2item


    ''' <summary>
    ''' Fine line parsed from an AV field: id, id2, price and type separated by spaces, then the
    ''' title.
    ''' </summary>
    Class Fineitem

        Public id As String = ""
        Public id2 As String = ""
        Public price As String = ""
        Public type As String = ""
        Public title As String = ""


        Public Sub LoadFromAVrecord(av As String)

            ' Any exception is swallowed, and fields read before it keep their values.
            Try
                Dim readpos As Integer = 1
                id = Readtospace(av, readpos)
                id2 = Readtospace(av, readpos)
                ' An empty first token falls back to the second.
                If id = "" Then id = id2
                price = Readtospace(av, readpos)
                type = Readtospace(av, readpos)
                ' The title is the whole remainder, so spaces in it are kept.
                title = Mid(av, readpos)
                ' A trailing "/" is dropped, so "Some title/" becomes "Some title".
                If Microsoft.VisualBasic.Right(title, 1) = "/" Then title = Microsoft.VisualBasic.Left(title, title.Length - 1)

            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' Reads from the 1-based readpos up to the next space outside double quotes, then moves
        ''' readpos past that space. For example, "AB CD" read from 1 returns "AB" and leaves
        ''' readpos at 4.
        ''' </summary>
        Public Function Readtospace(str As String, ByRef readpos As Integer) As String

            Dim r As String = ""

            ' A readpos of 0 is treated as 1, the first character for Mid.
            If readpos = 0 Then readpos += 1

            Dim inquotes As Boolean = False

            While readpos <= Len(str)

                ' Quote characters toggle quoting and are kept in the result, so a quoted value
                ' may hold spaces.
                If Mid(str, readpos, 1) = Chr(34) Then
                    inquotes = Not inquotes
                End If

                If inquotes = False Then
                    If Mid(str, readpos, 1) = Chr(32) Then
                        Exit While
                    End If
                End If

                r = r & Mid(str, readpos, 1)

                readpos = readpos + 1

            End While

            ' Skips the space that ended the token.
            readpos = readpos + 1

            Return r


        End Function

    End Class


    Class Sip2item

        Public kind As Kinds = Kinds.libraryitem

        Public id As String = ""

        Public hasnoinfo As Boolean = False

        Public title As String = ""
        Public mediatype As String = ""

        Public magnetic As String = ""

        Public duedate As String = ""
        Public properties As String = ""
        Public itype As String = ""
        Public message As String = ""
        Public price As String = ""

        Public AQ As String = ""
        Public CR As String = ""

        ''' <summary>
        ''' Set by LoadfromItemInfo and read by Loadfromcheckout and CalculatePrice. Clear and Clone
        ''' leave them out, so they carry over between loads on the same instance.
        ''' </summary>
        Private PelvetraItype As String = ""
        Private PelvetraID As String = ""
        Private PelvetraRenewal As Boolean = False

        ''' <summary>
        ''' kind, hasnoinfo, AQ, CR and the Pelvetra fields are not reset here.
        ''' </summary>
        Public Sub Clear()
            id = ""
            title = ""
            mediatype = ""
            duedate = ""
            properties = ""
            itype = ""
            message = ""
            price = ""
            magnetic = ""
        End Sub


        ''' <summary>
        ''' The first fee rule whose key matches sets the price. The waivers below then replace it
        ''' with "NC", and their order only decides which one exits first.
        ''' </summary>
        Private Sub CalculatePrice()

            Try
                ' With fees disabled, the exit also skips the case-opener flag and every waiver.
                If Opt.MediaFees.Enabled = False Then
                    price = ""
                    Exit Sub
                End If

                Dim searchkey As String = ""

                For x As Integer = 0 To Opt.MediaFees.Fees.Count - 1
                    Dim m As Opt.MediaFees.MediaFee = Opt.MediaFees.Fees(x)
                    Select Case m.Lookin.ToUpper

                        Case "I-TYPE"
                            searchkey = Me.itype

                        Case "TITLE"
                            searchkey = Me.title

                        Case "MEDIATYPE"
                            searchkey = Me.mediatype

                    End Select


                    ' The match ignores case and outer spaces, so "dvd " matches "DVD".
                    If searchkey.ToUpper.Trim = m.Find.ToUpper.Trim Then
                        price = m.Price
                        Exit For
                    End If

                Next

            Catch ex As Exception

            End Try

            ' This runs before the waivers, so an item later set to "NC" still flags the case
            ' opener. Val gives 0 for "" or non-numeric text.
            If Val(price) <> 0 Then Patron.CaseOpenerNeeded = True

            If Patron.IsTeacher Then
                price = "NC"
                Exit Sub
            End If


            If frmInnovative.Patrontype = "staff" Then
                price = "NC"
                Exit Sub
            End If

            If PelvetraRenewal AndAlso id = PelvetraID Then
                price = "NC"
                Exit Sub
            End If

            If Me.message.ToUpper.Contains("RENEW") Then
                price = "NC"
                Exit Sub
            End If

            ' An item already charged to the patron is treated as a renewal and not charged again.
            For x As Integer = 0 To Patron.ChargedItems.Count - 1

                Dim checkid As String = Patron.ChargedItems.item(x).id
                If id = checkid Then
                    price = "NC"
                    Exit Sub
                End If

            Next

        End Sub


        ''' <summary>
        ''' Copies only the listed fields. kind, hasnoinfo, AQ, CR and the Pelvetra fields take
        ''' their defaults in the copy.
        ''' </summary>
        Public Function Clone() As Sip2item
            Return New Sip2item With {
                .id = Me.id,
                .title = Me.title,
                .mediatype = Me.mediatype,
                .duedate = Me.duedate,
                .properties = Me.properties,
                .itype = Me.itype,
                .message = Me.message,
                .price = Me.price,
                .magnetic = Me.magnetic
            }

        End Function

        ''' <summary>
        ''' Fills the item from a checkout (12) or fee paid (30) response.
        ''' </summary>
        Public Sub Loadfromcheckout(a As String)

            Clear()

            ' Flags the case opener whatever the price turns out to be.
            If Opt.CaseOpener.Always Then Patron.CaseOpenerNeeded = True

            '64         SC Magnetic media? (Y/N ...if available - Circ Status = 7)
            '64         CU Security marker (00=Other, 01=None, 02=Tattle Tape, 03=Book Wrap, 04=Magnetic
            'Media, 05=Targets/Tags) (Optional - Circ Status = 7)
            '64         SB Song or Movie (005=Video, 006=DVD, 004=CD)

            If Len(a) > 10 Then magnetic = Mid(a, 5, 1)

            '10         AB Item identifier
            id = Find(a, "|AB", "|")

            '64         AJ Title identifier
            title = Find(a, "|AJ", "|")

            '64         CK Media type (may not follow SIP2 spec)
            mediatype = Find(a, "|CK", "|")


            ' The media type remap applies only on these three machines.
            If ComputerID = "GZCVVB1" Or ComputerID = "6HC3SH1" Or ComputerID = "JS0YLF1" Then

                If mediatype = "007" Then
                    mediatype = "006"
                End If

                ' Media type "000" is inferred from title markers, and magnetic "N" gives "006".
                ' If both markers are present, the sound recording check runs last and wins.
                If mediatype = "000" Then
                    If InStr(title, "[videorecording]") <> 0 Then
                        mediatype = "005"
                        If magnetic = "N" Then mediatype = "006"
                    End If
                    If InStr(title, "[sound recording]") <> 0 Then
                        mediatype = "004"
                        If magnetic = "N" Then mediatype = "006"
                    End If
                End If

            End If

            '10         AH Due date
            duedate = Find(a, "|AH", "|")

            ' Reorders "YYYY-MM-DD" or "YYYYMMDD" to MM/DD/YYYY. A value shorter than 4 characters
            ' throws and is left as received.
            Try
                If Val(duedate.Substring(0, 4)) > 1900 Then
                    If duedate.Contains("-") Then
                        duedate = Mid(duedate, 6, 2) & "/" & Mid(duedate, 9, 2) & "/" & Mid(duedate, 1, 4)
                    Else
                        duedate = Mid(duedate, 5, 2) & "/" & Mid(duedate, 7, 2) & "/" & Mid(duedate, 1, 4)
                    End If
                End If

            Catch ex As Exception

            End Try


            '64         CH Item properties
            properties = Find(a, "|CH", "|")

            ' The itype source depends on the ILS, either the whole properties field or a
            ' sub-field of it.
            If Opt.Options.ILS = Opt.Options.ILStypes.Polaris Then
                itype = properties

            ElseIf Opt.Options.ILS = Opt.Options.ILStypes.Aleph500 Then

                itype = Find(properties, "$k", "$")

            Else
                itype = Find(properties, "Loancode=", "~")
            End If

            ' Uses the location captured by an earlier item info request, but only for the same
            ' item id.
            If Library = Libraries.Pelvetra AndAlso id = PelvetraID Then
                itype = PelvetraItype
            End If


            '10         AF Screen message
            message = Find(a, "|AF", "|")

            ' This must run after itype and message are set because it reads them. It also runs
            ' before the Pelvetra remap below, so MEDIATYPE fee rules see the unmapped value.
            CalculatePrice()

            If Library = Libraries.Pelvetra Then
                Try
                    Select Case itype.ToUpper
                        Case "A", "JA", "NR4W"
                            mediatype = "004"     'compact disc
                        Case "VC", "VCJ"
                            mediatype = "005"     'video
                        Case "CPBK"
                            mediatype = "020"     'print media
                        Case "TCC"
                            mediatype = "021"     'teachers collection
                    End Select

                Catch ex As Exception

                End Try

            End If


        End Sub

        ''' <summary>
        ''' Fills the item from an item info (18) response.
        ''' </summary>
        Public Sub LoadfromItemInfo(a As String)

            '8    12         CY  Temp item hold patron ID CY()
            '9    10         AB  Item identifier
            '10   64         AJ  Title identifier
            '8    64         CK  Media type
            '8    10         AH  Due date
            '9    44         AQ  Permanent location  (concat of CR/AQ)
            '9    44         CR  Current location
            '13   20         CH  Item Properties
            '52   64         CJ  Sort Bin
            '9    10         00  Fee type
            '11   10         09  Security marker
            '13   100        AF  Screen message
            '8    30         CM  Hold queue length

            '64         AB Item identifier
            clear()
            id = Find(a, "|AB", "|")

            '64         AJ Title identifier
            title = Find(a, "|AJ", "|")

            '64         CK Media type (may not follow SIP2 spec)
            mediatype = Find(a, "|CK", "|")


            '10         AH Due date
            duedate = Find(a, "AH", "|")

            '44         CR current location
            CR = Find(a, "|CR", "|")

            '44         AQ permanent location
            AQ = Find(a, "|AQ", "|")


            Try
                If Val(duedate.Substring(0, 4)) > 1900 Then
                    If duedate.Contains("-") Then
                        duedate = Mid(duedate, 6, 2) & "/" & Mid(duedate, 9, 2) & "/" & Mid(duedate, 1, 4)
                    Else
                        duedate = Mid(duedate, 5, 2) & "/" & Mid(duedate, 7, 2) & "/" & Mid(duedate, 1, 4)
                    End If
                End If

            Catch ex As Exception

            End Try


            '64         CH Item properties
            properties = Find(a, "|CH", "|")

            If Opt.Options.ILS = Opt.Options.ILStypes.Polaris Then
                itype = properties

            ElseIf Opt.Options.ILS = Opt.Options.ILStypes.Aleph500 Then

                itype = Find(properties, "$k", "$")

            Else
                itype = Find(properties, "Loancode=", "~")
            End If


            ' For Sierra or Pelvetra, itype is taken from AQ (permanent location) and replaces the
            ' properties value. A due date longer than 4 characters marks the item as already out,
            ' so a later checkout is priced as a renewal.
            If Opt.Options.ILS = Opt.Options.ILStypes.Sierra Or Library = Libraries.Pelvetra Then
                itype = Find(a, "|AQ", "|")
                PelvetraItype = itype.ToUpper.Trim
                PelvetraID = id

                If Find(a, "AH", "|").Length > 4 Then
                    PelvetraRenewal = True
                Else
                    PelvetraRenewal = False
                End If

            End If

            '10         AF Screen message
            message = Find(a, "|AF", "|")


        End Sub

    End Class

    Enum Kinds
        libraryitem
        finesdue
        payment
        other
    End Enum

End Module
End Namespace
