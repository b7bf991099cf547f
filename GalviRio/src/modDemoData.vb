''' <summary>
''' Stands in for a live circulation server by turning an outgoing SIP-style request into a canned
''' reply string. FakeSend first copies the item barcode from the request's |AB field into module
''' state, then picks a reply by the two-character message code. Item replies take their title and
''' media type from FakeItem, and patron replies fill the shared Patron and HoldsReady through
''' FakeUser. The module fields carry values between these calls and across requests, so FakeItem
''' must run before a reply reads FakeTitle or FakeMediaType.
''' </summary>
Module modDemoData

    ''' <summary>
    ''' Holds the item barcode from the last |AB field that parsed. A later request whose |AB field
    ''' cannot be parsed keeps this value, so the next item reply reuses it.
    ''' </summary>
    Private FakeItemID As String = ""
    Private FakeTitle As String = ""
    Private FakeDueDate As String = ""
    Private FakeMediaType As String = ""
    ''' <summary>
    ''' Goes into the $$k...$$ part of some replies. It is cleared on each successful parse and on
    ''' each FakeItem call, and only the 99011 item sets it.
    ''' </summary>
    Private FakeItype As String = ""

    ''' <summary>
    ''' Returns the reply for request a, or an empty string when the first two characters are not
    ''' 09, 11, 17 or 63.
    ''' </summary>
    Function FakeSend(ByVal a As String) As String
        Dim tmpInstr As Integer
        Dim tmpInstr2 As Integer
        'update patron id
        If InStr(a, "|AB", CompareMethod.Binary) > 0 Then
            Try
                ' The +3 skips the three characters of |AB so the value starts right after them.
                ' For example, |AB at position 20 puts the barcode start at 23, and a closing pipe
                ' at 28 makes Mid take 5 characters.
                tmpInstr = InStr(a, "|AB", CompareMethod.Binary) + 3
                tmpInstr2 = InStr(tmpInstr, a, "|", CompareMethod.Binary)
                ' When no pipe follows, InStr returns 0 and the length goes negative, so Mid
                ' throws and the Catch leaves FakeItemID and FakeItype unchanged.
                FakeItemID = Mid(a, tmpInstr, tmpInstr2 - tmpInstr)
                FakeItype = ""
            Catch exc As Exception

            End Try
        End If


        ' Default reply, returned as it is for unmatched message codes.
        FakeSend = ""

        Select Case Left(a, 2)
            Case "09"   'checkin
                ' Loads FakeTitle and FakeMediaType for the parsed barcode; an unknown barcode
                ' leaves both empty, giving blank AJ and CK fields.
                FakeItem(FakeItemID)
                FakeSend = "101YNN20061221    "
                FakeSend = FakeSend & "162706AOBIRCHDALE|AB" & Fake
                FakeSend = FakeSend & "|AQSTACKS"
                FakeSend = FakeSend & "|AJ" & FakeTitle
                FakeSend = FakeSend & "|CL4"
                FakeSend = FakeSend & "|AA1234567890|CK" & FakeMediaType
                FakeSend = FakeSend & "|CH"
                FakeSend = FakeSend & "|CRBOOK"
                FakeSend = FakeSend & "|CSPS3566.A822 A614 2002B"
                FakeSend = FakeSend & "|CTBIRCHDALE|CV00"
                FakeSend = FakeSend & "|AFMaterial discharged, reshelve. Fine owed $5.00.|AY0AZC2CB"
            Case "11"   'renewal
                FakeItem(FakeItemID)
                ' Two exact values of Fake get fixed renewal replies with set titles. Every other
                ' value goes through the prefix checks and then the generic renewed reply.
                If Fake = "31724011081104" Then
                    FakeSend = "121YYN20060926    "
                    FakeSend = FakeSend & "084217AOBIRCHDALE|AA" & AA
                    FakeSend = FakeSend & "|AB" & Fake
                    FakeSend = FakeSend & "|AJCourtesy Paperback"
                    FakeSend = FakeSend & "|AH10/3/2099,23:59|CK001"
                    FakeSend = FakeSend & "|CH$$k" & FakeItype & "$$|AFOkay|AY0AZD304"
                ElseIf Fake = "31724011818711" Then
                    FakeSend = "121YYN20060926    "
                    FakeSend = FakeSend & "084217AOBIRCHDALE|AA" & AA
                    FakeSend = FakeSend & "|AB" & Fake
                    FakeSend = FakeSend & "|AJTeen Courtesy Collection"
                    FakeSend = FakeSend & "|AH10/3/2099,23:59|CK001"
                    FakeSend = FakeSend & "|CHCallnumber=5 P~Loancode=TCC~Group=0|AFOkay|AY0AZD304"
                ElseIf Left(Fake, 5) = "99037" And Mid(a, 4, 1) = "N" Then    'not renewed - no items available
                    FakeSend = "120NUN20060926    "
                    FakeSend = FakeSend & "084217AOBIRCHDALE|AA" & AA
                    FakeSend = FakeSend & "|AB" & Fake
                    FakeSend = FakeSend & "|AJ" & FakeTitle
                    FakeSend = FakeSend & "|AH10/3/2006,23:59|CK" & FakeMediaType
                    FakeSend = FakeSend & "|CH|AFItem charged and may not be recirculated|AY0AZD304"
                ElseIf Left(Fake, 5) = "99012" And Mid(a, 4, 1) = "N" Then    'not renewed - item has holds
                    FakeSend = "120NUN20060926    "
                    FakeSend = FakeSend & "084217AOBIRCHDALE|AA" & AA
                    FakeSend = FakeSend & "|AB" & Fake
                    FakeSend = FakeSend & "|AJ" & FakeTitle
                    FakeSend = FakeSend & "|AH20110907    045900|CK" & FakeMediaType
                    FakeSend = FakeSend & "|CH|AFItem has associated materials|AY0AZD304"
                Else
                    FakeSend = "121YYN20060926    "
                    FakeSend = FakeSend & "084217AOBIRCHDALE|AA" & AA
                    FakeSend = FakeSend & "|AB" & Fake
                    FakeSend = FakeSend & "|AJ" & FakeTitle
                    FakeSend = FakeSend & "|AH10/3/2006,23:59|CK" & FakeMediaType
                    FakeSend = FakeSend & "|CH|AFItem renewed|AY0AZD304"
                End If
            Case "17"   'Item information
                FakeItem(FakeItemID)
                ' The header and due date are fixed; only the barcode, title, media type and item
                ' type vary.
                FakeSend = "1804000120060926    084514AH9/3/2006,23:59|AB" & Fake
                FakeSend = FakeSend & "|AJ" & FakeTitle
                FakeSend = FakeSend & "|BGBIRCHDALE|CK"
                FakeSend = FakeSend & FakeMediaType
                FakeSend = FakeSend & "|CH$$k" & FakeItype & "$$|AFOkay|AY0AZD304"
            Case "63"   'patron information - don't change Fake barcode!
                ' These two exact values return fixed replies and skip FakeUser, so Patron and
                ' HoldsReady keep whatever the previous patron request set.
                If Fake = "99006000000010" Then
                    'login failed
                    FakeSend = "64              00120190611    155801000000000005000000000002" & "AO1139|AA20000000210795|AESmith, Alex G.|BLY|CQN|BHUSD|BV0.00|CC10.00|PA20200403|PC8|ZY8|" & "AUid:107989812|AUid:108006864|AUid:107998782|AUid:108004780|AUid:107961958|" & "RTN|" & "AFLogin failed.  You should use a login that works on the Sampleton Lending Center" & "|AY4AZ94D1"
                ElseIf Fake = "21724004611273" Then
                    'clear barcode
                    FakeSend = "64              00020110922    "
                    FakeSend = FakeSend & "145000000000000008000500000001AOESC|AA21724004611273|AEDoe, Jane "
                    FakeSend = FakeSend & "M.|AQESC|BZ0020|CA0020|CB0050|BLY|BHUSD|BV14.50|CC15.00|AU31724010082459|AU31724009240"
                    FakeSend = FakeSend & "449|AU31724009122779|AU31724009022409|AU31724009465673|AU31724010148292|AU317240101483"
                    FakeSend = FakeSend & "00|AU31724009999895|BD100 Example Ave, "
                    FakeSend = FakeSend & "Sampletown, CA, 90000|BF555-555-0100|DHJane|DIM.|DJDoe|PB19930613|PCpa|PE20120427    "
                    FakeSend = FakeSend & "235900|PS20120427    235900|ZYpa|AY4AZ94D1"
                Else
                    ' Matches on the first five characters of Fake, so any 99006 value other than
                    ' the one intercepted above still gets FakeUser's fee and hold data.
                    FakeUser(Fake)

                    ' Both branches write the same header; fees reach the reply only through the
                    ' BV field further down.
                    If Patron.Hasfees = True Then
                        FakeSend = "64              00020060926    " & "084425" 'system date can't be more that 12 hours from 3m date
                    Else
                        FakeSend = "64              00020060926    " & "084425"
                    End If
                    ' Pads the hold count to four digits, so a HoldsReady of 2 becomes 0002.
                    FakeSend = FakeSend & Format(HoldsReady, "0000")
                    FakeSend = FakeSend & "00000018000000000000AOBIRCHDALE|AA1234567890|AE" 'chargeditems
                    FakeSend = FakeSend & Patron.Name
                    FakeSend = FakeSend & "|BE" & Patron.Email
                    FakeSend = FakeSend & "|BZ9999|CA0000|CB9999"
                    ' An unknown prefix leaves Patron.Name empty, which marks the patron invalid
                    ' with BLN.
                    If Patron.Name = "" Then
                        FakeSend = FakeSend & "|BLN"
                    Else
                        FakeSend = FakeSend & "|BLY"  'valid
                    End If

                    ' A nonzero fee such as 3.45 gives |BV3.45 and the Fines Owed message; a zero
                    ' fee gives an empty BV and OK.
                    If Patron.FeeAmount <> CDec(0) Then
                        FakeSend = FakeSend & "|BV" & Format(Patron.FeeAmount, "0.00")
                        FakeSend = FakeSend & "|PD|PCADMIN|AFFines Owed|AY0AZDA33"
                    Else
                        FakeSend = FakeSend & "|BV|PD|PCADMIN|AFOK|AY0AZDA33"
                    End If
                End If
        End Select

    End Function
    ''' <summary>
    ''' Fills Patron and HoldsReady from the five-character prefix of barcode a. HoldsReady,
    ''' FeeAmount and Email are reset first and Name is set in every case, so nothing carries over
    ''' from the previous patron. Hasfees is then derived from the fee: for example, 0.35 gives True
    ''' and an unknown prefix gives False.
    ''' </summary>
    Sub FakeUser(ByVal a As String)
        HoldsReady = 0
        Patron.FeeAmount = CDec(0)
        Patron.Email = ""
        Select Case Left(a, 5)
            Case "99001"
                Patron.Name = "Jordan T. Sample"
                Patron.Email = "patron@library.example"
            Case "99002"
                Patron.Name = "Sandra G. Carter"
                Patron.FeeAmount = CDec(0.35)
            Case "99003"
                Patron.Name = "Alexander D. Great"
                HoldsReady = 1
            Case "99004"
                Patron.Name = "Jennifer Lopez"
                Patron.FeeAmount = CDec(17.23)
            Case "99005"
                Patron.Name = "John Q. Jackson"
            Case "99006"
                Patron.Name = "Paul Newman"
                Patron.FeeAmount = CDec(3.45)
                HoldsReady = 2
            Case Else
                Patron.Name = ""
        End Select
        ' Stores the full barcode, not just the prefix used for matching.
        Patron.ID = a
        If Patron.FeeAmount > CDec(0) Then
            Patron.Hasfees = True
        Else
            Patron.Hasfees = False
        End If
    End Sub
    ''' <summary>
    ''' Sets FakeTitle, FakeMediaType and FakeItype for barcode a. A barcode starting with 99 is
    ''' matched on its first five characters, so 99037 followed by any digits maps to one title; any
    ''' other barcode must match a listed value exactly.
    ''' </summary>
    Sub FakeItem(ByVal a As String)
        Dim testitem As String
        If Left(a, 2) = "99" Then
            testitem = Left(a, 5)
        Else
            testitem = a
        End If
        ' Cleared first, because only the 99011 case assigns an item type.
        FakeItype = ""

        Select Case testitem
            Case "99044"
                FakeTitle = "Toon Factory: POPEYE: Private Eye Popeye"
                FakeMediaType = "006"
            Case "99043"
                FakeTitle = "Toon Factory: PORKY: Ali Baba Bound"
                FakeMediaType = "006"
            Case "99041"
                FakeTitle = "Inside - Ronnie Milsap"
                FakeMediaType = "006"
            Case "99040"
                FakeTitle = "Slowly - Bobby Scott"
                FakeMediaType = "006"
            Case "99039"
                FakeTitle = "The Man Who Listens to Horses - Monty Roberts"
                FakeMediaType = "001"
            Case "99038"
                FakeTitle = "One Day at Kitty Hawk - John Evangelist Walsh"
                FakeMediaType = "001"
            Case "99037"
                FakeTitle = "Amethyst Dreams - Phyllis A. Whitney"
                FakeMediaType = "001"
            Case "99036"
                FakeTitle = "Ice Bound - A Doctor's Incredible Battle for Survival at the South Pole - Dr. Jerri Nielsen"
                FakeMediaType = "004"
            Case "99035"
                FakeTitle = "Berenstain Bears and the Homework Hassle"
                FakeMediaType = "001"
            Case "99034"
                FakeTitle = "Their Future in Your Hands"
                FakeMediaType = "005"
            Case "99033"
                FakeTitle = "There's No Surf in Cleveland-Stephanie Jona Buehler"
                FakeMediaType = "001"
            Case "99032"
                FakeTitle = "Tory & Me and the Spirit of True Love - Margaret Bechard"
                FakeMediaType = "001"
            Case "99031"
                FakeTitle = "Spot's Baby Sister - Eric Hill"
                FakeMediaType = "001"
            Case "99030"
                FakeTitle = "Paper Wings - Marly Swick"
                FakeMediaType = "001"
            Case "99029"
                FakeTitle = "Havana Thursdays - Virgil Suarez"
                FakeMediaType = "001"
            Case "99028"
                FakeTitle = "A Mask for the General - Lisa Goldstein"
                FakeMediaType = "001"
            Case "99027"
                FakeTitle = "Arthur's Eyes - Mark Brown"
                FakeMediaType = "001"
            Case "99026"
                FakeTitle = "Of Mice and men - John Steinbeck"
                FakeMediaType = "004"
            Case "99025"
                FakeTitle = "Software training"
                FakeMediaType = "005"
            Case "99024"
                FakeTitle = "Free Fall - Kyle Mills"
                FakeMediaType = "005"
            Case "99023"
                FakeTitle = "Practical Parenting Tips - Vicky Lansky"
                FakeMediaType = "001"
            Case "99022"
                FakeTitle = "Starstruck"
                FakeMediaType = "005"
            Case "41062290"
                FakeTitle = "Star Trek The Next Generation"
                FakeMediaType = "006"
            ' The 99021 prefix and the exact barcode 38898573 share this title.
            Case "99021", "38898573"
                FakeTitle = "Lost In Space - Season 1 DVD"
                FakeMediaType = "006"
            Case "99020"
                FakeTitle = "A Long Way From Home - Tom Brokaw"
                FakeMediaType = "001"
            Case "99019"
                FakeTitle = "And to each season - Rod McKuen"
                FakeMediaType = "001"
            Case "99018"
                FakeTitle = "Breakdown - Melissa Etheridge"
                FakeMediaType = "006"
            Case "99017"
                FakeTitle = "Storybook Weddings, a Guide to Fun and Romantic Theme Weddings"
                FakeMediaType = "001"
            Case "99016"
                FakeTitle = "There goes a Spaceship"
                FakeMediaType = "005"
            Case "99015"
                FakeTitle = "Room to Breathe - Reba McEntire"
                FakeMediaType = "006"
            Case "99014"
                FakeTitle = "The Shadow of Desire"
                FakeMediaType = "001"
            Case "99013"
                FakeTitle = "18 Tracks - Bruce Springsteen"
                FakeMediaType = "006"
            Case "99012"
                FakeTitle = "The Great Courses, An Introduction to The Teaching Company"
                FakeMediaType = "006"
            Case "99011"
                FakeTitle = "Justice, Crimes, Trials, and Punishments"
                FakeMediaType = "122"
                FakeItype = "MCD"
            ' An unmatched barcode blanks the title and media type instead of keeping the previous
            ' item's values.
            Case Else
                FakeTitle = ""
                FakeMediaType = ""
        End Select

    End Sub

    ''' <summary>
    ''' Always returns an empty string.
    ''' </summary>
    Public Function ReceiveSIPfake() As String
        Return ""

    End Function

End Module
