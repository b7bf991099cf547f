' Parses one SIP2 response by its two-character command code. Fixed-position fields go into the
' Rsp* globals, and the variable part after them goes to RespFields, which splits it into
' two-letter field IDs and values for SetResponse. Checkout, fee-paid and item-info replies also
' load currentitem, and patron-info replies load Patron.
Imports GalviRio.sip.item
Imports GalviRio.CaseSecurity


Namespace sip
Module globals

    Private _PreservePatronInfo As Boolean = False

    Sub RespAnalyze(a As String, Optional PreservePatronInfo As Boolean = False)

        ' Kept for the second Patron.LoadSIP2 call in the "64" branch.
        _PreservePatronInfo = PreservePatronInfo

        frmDatabase.Responselog = a

        ' Short replies are still logged but leave every Rsp value and NinetySix unchanged.
        If Len(a) < 3 Then Exit Sub

        ' Reset on each parsed reply so NinetySix is True only right after a "96".
        NinetySix = False

        Select Case Mid(a, 1, 2)


            Case "10"
                frmDatabase.TransType = "CheckIn"

                RspCheckInOK = Mid(a, 3, 1)
                RspResensitize = Mid(a, 4, 1)
                RspMagneticMedia = Mid(a, 5, 1)
                RspAlert = Mid(a, 6, 1)
                ' Four one-character flags at 3–6 and an 18-character date at 7–24 put the
                ' variable fields at 25.
                RspTransDate = Mid(a, 7, 18)

                RespFields(Mid(a, 25))

            Case "12"
                frmDatabase.TransType = "CheckOut"

                RspCheckOutOK = Mid(a, 3, 1)
                RspRenewalOK = Mid(a, 4, 1)
                RspMagneticMedia = Mid(a, 5, 1)
                RspDesensitize = Mid(a, 6, 1)
                RspTransDate = Mid(a, 7, 18)
                RespFields(Mid(a, 25))


                ' Reads the whole message, not only the variable fields.
                currentitem.Loadfromcheckout(a)


            Case "18"       'item info

                frmDatabase.TransType = "ItemInfo"

                RspCirculationStatus = Mid(a, 3, 2)
                RspSecurityMarker = Mid(a, 5, 2)
                RspFeeType = Mid(a, 7, 2)
                RspTransDate = Mid(a, 9, 18)

                RespFields(Mid(a, 27))

                currentitem.LoadfromItemInfo(a)

            Case "24"
                RspPatronStatus = Mid(a, 3, 14)
                RspLanguage = Mid(a, 17, 3)
                RspTransDate = Mid(a, 20, 18)
                RespFields(Mid(a, 38))

            Case "30"       'fee paid response

                ' A fee-paid reply is parsed with the same layout as a checkout.
                frmDatabase.TransType = "CheckOut"

                RspCheckOutOK = Mid(a, 3, 1)
                RspRenewalOK = Mid(a, 4, 1)
                RspMagneticMedia = Mid(a, 5, 1)
                RspDesensitize = Mid(a, 6, 1)
                RspTransDate = Mid(a, 7, 18)
                RespFields(Mid(a, 25))


                currentitem.Loadfromcheckout(a)

            Case "64"       'patron info

                frmDatabase.TransType = "PatronInfo"

                ' Patron is loaded twice. This first call passes False, and the later call honours
                ' _PreservePatronInfo after the fields are parsed.
                Patron.LoadSIP2(a, False)

                RspPatronStatus = Mid(a, 3, 14)
                RspLanguage = Mid(a, 17, 3)
                RspTransDate = Mid(a, 20, 18)

                ' Six 4-digit counts at 38–61. The first is the holds count, and Sierra and
                ' Aleph500 subtract the sixth (offset 21). For example, "0003" minus "0001" gives
                ' 2.
                Dim summaryCounts As String = Mid(a, 38, 24)

                Try
                    If Opt.Options.ILS = Opt.Options.ILStypes.Innovative Then

                        HoldsReady = 0

                    ElseIf Opt.Options.ILS = Opt.Options.ILStypes.Sierra Then
                        HoldsReady = Val(Mid(summaryCounts, 1, 4)) - Val(Mid(summaryCounts, 21, 4))
                    ElseIf Opt.Options.ILS = Opt.Options.ILStypes.Aleph500 Then
                        HoldsReady = Val(Mid(summaryCounts, 1, 4)) - Val(Mid(summaryCounts, 21, 4))

                    Else
                        HoldsReady = Val(Mid(summaryCounts, 1, 4))

                    End If


                Catch ex As Exception
                    HoldsReady = 0

                End Try

                ' Variable fields begin after the 24 count characters: 38 + 24 = 62.
                RespFields(Mid(a, 62))

                Patron.LoadSIP2(a, _PreservePatronInfo)

            Case "94"
                RspLoginOK = Mid(a, 3, 1)

            Case "96"
                NinetySix = True

            Case "98"
                RspStatOnline = Mid(a, 3, 1)

        End Select

    End Sub

    Sub RespFields(a As String)

        Dim pos As Integer = 1

        Dim field As String = ""
        Dim start As Integer = 0
        Dim length As Integer = 0
        Dim val As String = ""

        ' Cleared first so fields absent from this reply don't keep values from an earlier one.
        RespErase()

        Do Until pos >= Len(a)

            field = Mid(a, pos, 2)

            ' AY or AZ starts the sequence and checksum trailer, which ends parsing.
            If field = "AY" Or field = "AZ" Then Exit Sub

            start = pos + 2

            ' The value runs from after the ID to the next delimiter. For ID "AA" at pos 1 with
            ' the delimiter at 6, start is 3 and length is 3.
            length = InStr(start, a, delimiter) - 1 - start + 1

            val = Mid(a, pos + 2, length)

            SetResponse(field, val)

            ' Skips the value, the 2-character ID and a one-character delimiter. In that example,
            ' the next field starts at 7.
            pos = pos + length + 3

        Loop

    End Sub

    Sub RespErase()
        Array.Clear(Response, 0, Response.Length)
    End Sub

End Module
End Namespace
