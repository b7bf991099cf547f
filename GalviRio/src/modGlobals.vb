' Holds the kiosk's shared state and helpers: SIP2 response parsing into patron records, a
' response table indexed by field name, screen layout and a checksum. A raw SIP2 message flows
' into ClsPatron.LoadSIP2, which reads fixed-position counts, then pipe-delimited fields through
' Sip2, and fills ChargedItems and FineItems. LoadSIP2 also writes the module-level HoldsReady, so
' that value reflects the most recent call. The shared Patron, PatronReceipt and Transaction
' instances are created when the module loads. FullScreen and ScreenLeft both center a
' 1024-pixel-wide layout on wider screens.
Imports System.Net.Sockets
Imports System.Windows.Forms.Screen

Module modGlobals
    ''' <summary>
    ''' Last is the highest member, so Msg(Messages.Last) gets one slot for every message.
    ''' </summary>
    Enum Messages
        Welcome
        Scan
        Last
    End Enum

    ''' <summary>
    ''' Member names double as lookup keys for Response by way of Enum.Parse, so each member's
    ''' position is its array index. The member is AS_ because AS is a reserved word, so the name
    ''' "AS" never resolves to it.
    ''' </summary>
    Enum RspType
        AA
        AB
        AC
        AD
        AE
        AF
        AG
        AH
        AJ
        AL
        AM
        AN
        AO
        AP
        AQ
        AS_
        AT
        AU
        AV
        BD
        BE
        BF
        BG
        BH
        BI
        BK
        BL
        BM
        BN
        BO
        BP
        BQ
        BR
        BS
        BT
        BU
        BV
        BW
        BX
        BY
        BZ
        CA
        CB
        CC
        CD
        CF
        CG
        CH
        CI
        CJ
        CK
        CL
        CM
        CN
        CO
        CP
        CT
        CQ
        DA
    End Enum

    Public Enum Screens
        frmCard
        frmCheckout
    End Enum


    ''' <summary>
    ''' A VB.NET multi-name declaration with one trailing As String makes every name here a String.
    ''' </summary>
    Public AE, AF, AG, AH, AJ, AM, AN, AQ, ASI, AT, AU, AV,
           BS, BD, BE, BF, BG, BH, BI, BL, BM, BN, BP, BQ, BR, BT, BU,
           BX, BY, BZ, CA, CB, CC, CD, CF, CH, CI, CJ, CK, CL, CM, CQ,
           RspTransDate, RspCheckInOK, RspResensitize, RspAlert,
           RspCheckOutOK, RspRenewalOK,
           RspMagneticMedia, RspDesensitize, RspCirculationStatus,
           RspSecurityMarker, RspFeeType, RspPatronStatus, RspLanguage,
           RspLoginOK, RspStatOnline As String

    Public ver As String
    Public CurrentScreen As Screens
    Public PatronTimeout = 90

    Public AppFolder As String = "C:\Program Files\GalviRio\GalviRio\"
    Public DataFolder As String = "C:\Program Files\GalviRio\GalviRio\"
    Public UpdateFolder As String = "C:\Program Files\GalviRio\GalviRio\Update\"
    Public MediaFolder As String = "C:\Program Files\GalviRio\GalviRio\Media\"
    Public GalleryFolder As String = ""
    Public IniFilename As String = "C:\Program Files\Kiosk Vendor\GalviRio\GalviRio.ini"

    Public _Fake As String = ""
    Public Property Fake As String
        Get
            Return _Fake
        End Get
        Set(value As String)
            _Fake = value
        End Set
    End Property

    ''' <summary>
    ''' Patron and PatronReceipt are separate instances, so loading one leaves the other untouched.
    ''' </summary>
    Public Patron As New ClsPatron
    Public PatronReceipt As New ClsPatron
    Public Transaction As New ClsTransaction

    ''' <summary>
    ''' Matching is case-insensitive, but the returned text keeps its original case. For example,
    ''' Find("abcSTARTxyzEND", "start", "end") gets p1 = 4 and p2 = 12, then takes Mid(str, 9, 3) =
    ''' "xyz".
    ''' </summary>
    Public Function Find(str As String, start As String, fin As String) As String
        start = start.ToUpper
        fin = fin.ToUpper
        Dim s As String = ""
        Dim p1, p2 As Integer
        p1 = InStr(str.ToUpper, start)
        p2 = 0
        ' When start is missing the result is empty. When fin is missing after it, the text runs
        ' to the end of str.
        If p1 <> 0 Then
            p2 = InStr(p1 + Len(start), str.ToUpper, fin)
            If p2 = 0 Then p2 = Len(str) + 1
            s = Mid(str, (p1 + Len(start)), (p2 - (p1 + Len(start))))
        End If
        Return s
    End Function

    ''' <summary>
    ''' VB array bounds are upper bounds, so this gives one slot per RspType member plus one spare
    ''' slot.
    ''' </summary>
    Public Response() As String = New String(System.Enum.GetNames(GetType(RspType)).Length) {}

    ''' <summary>
    ''' Enum.Parse is case-sensitive here. An unknown name returns "", and so does a numeric string
    ''' outside the array.
    ''' </summary>
    Public Function GetResponse(a As String) As String
        Dim hResult As Integer
        Try
            hResult = System.Enum.Parse(GetType(RspType), a)
            Return Response(hResult)
        Catch e As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Names that do not parse to an RspType member are dropped without notice.
    ''' </summary>
    Public Sub SetResponse(FieldName As String, FieldValue As String)
        Dim hResult As Integer
        Try
            hResult = System.Enum.Parse(GetType(RspType), FieldName)
            Response(hResult) = FieldValue
        Catch e As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Holds one patron's details, taken from a SIP2 patron response plus the PIN entered at the
    ''' kiosk.
    ''' </summary>
    Public Class ClsPatron
        Public ID As String = ""
        Public PIN As String = ""
        Public CaseOpenerNeeded As Boolean = False
        Public HasCheckedOut As Boolean = False
        Public Hasfees As Boolean = False
        Public HasOverdue As Boolean = False
        Public HasHoldsReady As Boolean = False
        Public CountHoldsReady As Decimal = 0
        Public CountOverdue As Decimal = 0
        Public _FeeAmount As Decimal = 0
        Public PCEX As Boolean = False 'Patron Class = "EX"
        Public IsTeacher As Boolean = False 'Patron Class contains TCHR, ST, HB
        Public Name As String = ""
        Public Email As String = ""
        Public ChargedItems As New List(Of sip.item.item.Sip2item)
        Public FineItems As New List(Of sip.item.item.Fineitem)

        Property FeeAmount As Decimal
            Get
                Return _FeeAmount
            End Get
            Set(ByVal Value As Decimal)
                _FeeAmount = Value
            End Set
        End Property
        ''' <summary>
        ''' Acts on the module-wide Patron rather than on Me, clearing its ID and PIN and then its
        ''' other details.
        ''' </summary>
        Sub ClearAll()
            Patron.ID = ""
            Patron.PIN = ""
            Patron.Clear()
        End Sub

        ''' <summary>
        ''' Leaves ID, PIN, IsTeacher and PCEX as they are. LoadSIP2 overwrites ID and recomputes
        ''' IsTeacher and PCEX.
        ''' </summary>
        Sub Clear()
            CaseOpenerNeeded = False
            HasCheckedOut = False
            Hasfees = False
            HasOverdue = False
            HasHoldsReady = False
            Name = ""
            Email = ""
            FeeAmount = 0
            CountHoldsReady = 0
            CountOverdue = 0
            ChargedItems.Clear()
            FineItems.Clear()
        End Sub

        ''' <summary>
        ''' Reads the fixed part first and then the tagged fields. PreservePatronInfo chooses
        ''' between replacing ChargedItems and appending to the existing lists.
        ''' </summary>
        Public Sub LoadSIP2(sip As String, Optional PreservePatronInfo As Boolean = False)
            ' A SIP2 patron information response has 37 characters before its six 4-digit counts
            ' (2 message id, 14 status, 3 language, 18 date). This takes those 24 characters:
            ' hold, overdue, charged, fine, recall and unavailable-hold counts.
            Dim sRet As String = Mid(sip, 38, 24)
            Dim s As String
            Try
                'AQ AR AS AT
                Me.CountOverdue = Val(Mid(sRet, 5, 4))
                Me.HasOverdue = Me.CountOverdue > 0
                ' For Innovative the hold count is ignored and the module-level HoldsReady keeps
                ' its previous value.
                If Opt.Options.ILS = Opt.Options.ILStypes.Innovative Then
                    Me.HasHoldsReady = False
                    Me.CountHoldsReady = 0
                ElseIf Opt.Options.ILS = Opt.Options.ILStypes.Sierra Then
                    ' Holds ready is total holds minus unavailable holds. For example, "0005" and
                    ' "0002" give 3.
                    HoldsReady = Val(Mid(sRet, 1, 4)) - Val(Mid(sRet, 21, 4))
                    Me.CountHoldsReady = Val(Mid(sRet, 1, 4)) - Val(Mid(sRet, 21, 4))
                    Me.HasHoldsReady = Me.CountHoldsReady > 0
                ElseIf Opt.Options.ILS = Opt.Options.ILStypes.Aleph500 Then
                    HoldsReady = Val(Mid(sRet, 1, 4)) - Val(Mid(sRet, 21, 4))
                    Me.CountHoldsReady = Val(Mid(sRet, 1, 4)) - Val(Mid(sRet, 21, 4))
                    Me.HasHoldsReady = Me.CountHoldsReady > 0
                Else
                    ' In this branch only the module-level HoldsReady changes. CountHoldsReady and
                    ' HasHoldsReady keep whatever they held before.
                    HoldsReady = Val(Mid(sRet, 1, 4))
                End If
            Catch ex As Exception
                HoldsReady = 0
            End Try

            ' A leading "+" flips the sign, so "+1.50" becomes -1.5 and "2.00" stays 2. Only a
            ' positive result sets Hasfees further down.
            s = Sip2(sip, "BV")
            Me.FeeAmount = 0
            If s.StartsWith("+") Then
                Me.FeeAmount = -(Val(Sip2(sip, "BV")))
            Else
                Me.FeeAmount = (Val(Sip2(sip, "BV")))
            End If

            Me.ID = Sip2(sip, "AA")
            Me.Name = Sip2(sip, "AE")
            Me.Email = Sip2(sip, "BE")

            Dim ty As String = Sip2(sip, "PC")
            ' This is a substring test on the upper-cased class, so any class containing ST, HB or
            ' TCHR anywhere sets IsTeacher.
            If InStr(ty.ToUpper, "TCHR") <> 0 Or InStr(ty.ToUpper, "ST") <> 0 Or InStr(ty.ToUpper, "HB") <> 0 Then
                Me.IsTeacher = True
            Else
                Me.IsTeacher = False
            End If

            ' The comparison is exact and case-sensitive, unlike the teacher test above.
            If ty = "EX" Then
                Me.PCEX = True
            Else
                Me.PCEX = False
            End If
            Me.Hasfees = Me.FeeAmount > 0

            ' False replaces ChargedItems with the AU item ids. True appends the AT ids and the
            ' parsed AV fine records to the lists already held.
            If PreservePatronInfo = False Then
                ChargedItems = Me.GetChargedItems(sip)
            Else
                AddOverDueItems(sip)
                AddFineItems(sip)
            End If

        End Sub

        ''' <summary>
        ''' Compares ids exactly against ChargedItems, so items added by either loader count.
        ''' </summary>
        Function HasThisItem(itemId As String) As Boolean
            For Each it In Me.ChargedItems
                If it.id = itemId Then
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Returns the first occurrence of a two-letter tag's value, or "" when the tag is absent.
        ''' A value with no later "|" also gives "", because Mid rejects the negative length and the
        ''' exception is caught.
        ''' </summary>
        Public Function Sip2(sip As String, fld As String) As String
            'Category One Tags take 2 characters.
            Dim ret As String = ""
            Try
                Dim p1, p2 As Integer
                p1 = InStr(sip, "|" & fld)
                If p1 <> 0 Then
                    p2 = InStr(p1 + 2, sip, "|")
                    ' For "xx|AAabc|AEName|" and tag AA: p1 = 3, p2 = 9, so Mid(sip, 6, 3) gives
                    ' "abc".
                    ret = Mid(sip, p1 + 3, p2 - p1 - 3)
                End If
            Catch e As Exception
            End Try
            Return ret
        End Function

        ''' <summary>
        ''' Scans every AV field in turn and hands each value to Fineitem.LoadFromAVrecord.
        ''' </summary>
        Private Sub AddFineItems(sip As String)
            Dim p1, p2 As Integer
            p1 = 1
            Do
                Try
                    p1 = InStr(p1, sip, "|AV")
                    If p1 <> 0 Then
                        p2 = InStr(p1 + 2, sip, "|")
                        Dim m As String = ""
                        m = Mid(sip, p1 + 3, p2 - p1 - 3)
                        Dim fi As New GalviRio.sip.item.item.Fineitem
                        fi.LoadFromAVrecord(m)
                        FineItems.Add(fi)
                        ' The next search starts at the "|" that closed this field, so adjacent AV
                        ' fields are all found.
                        p1 = p2
                    Else
                        Exit Do
                    End If
                Catch ex As Exception
                    ' A field with no closing "|" makes Mid throw. Stepping past the match lets
                    ' the loop end instead of failing on the same spot again.
                    p1 = p1 + 1
                End Try
            Loop
        End Sub

        ''' <summary>
        ''' Like AddFineItems, but for AT fields, and each one becomes an item with only an id.
        ''' </summary>
        Private Sub AddOverDueItems(sip As String)
            Dim p1, p2 As Integer
            p1 = 1
            Do
                Try
                    p1 = InStr(p1, sip, "|AT")
                    If p1 <> 0 Then
                        p2 = InStr(p1 + 2, sip, "|")
                        Dim m As String = ""
                        m = Mid(sip, p1 + 3, p2 - p1 - 3)
                        ' Only the text before the first space is kept as the item id.
                        Dim p As Integer = InStr(m, " ")
                        If p > 0 Then
                            m = Mid(m, 1, p - 1)
                        End If
                        Dim chargedItem As New GalviRio.sip.item.item.Sip2item With {.id = m, .hasnoinfo = True}
                        ChargedItems.Add(chargedItem)
                        p1 = p2
                    Else
                        Exit Do
                    End If
                Catch ex As Exception
                    p1 = p1 + 1
                End Try
            Loop
        End Sub

        ''' <summary>
        ''' Builds a new list from every AU field, marking each item hasnoinfo, so the caller
        ''' replaces the old list rather than merging.
        ''' </summary>
        Private Function GetChargedItems(sip As String) As List(Of GalviRio.sip.item.item.Sip2item)
            Dim ret As New List(Of GalviRio.sip.item.item.Sip2item)
            Dim p1, p2 As Integer
            p1 = 1
            Do
                Try
                    p1 = InStr(p1, sip, "|AU")
                    If p1 <> 0 Then
                        p2 = InStr(p1 + 2, sip, "|")
                        Dim m As String = ""
                        m = Mid(sip, p1 + 3, p2 - p1 - 3)
                        Dim chargedItem As New GalviRio.sip.item.item.Sip2item With {.id = m, .hasnoinfo = True}
                        ret.Add(chargedItem)
                        p1 = p2
                    Else
                        Exit Do
                    End If
                Catch ex As Exception
                    p1 = p1 + 1
                End Try
            Loop
            Return ret
        End Function

        ''' <summary>
        ''' Returns every value of the given tag, in message order, using the same scan-and-skip
        ''' rules as the item loaders.
        ''' </summary>
        Public Function Sip2Multi(sip As String, fld As String) As ArrayList
            Dim ret As New ArrayList
            Dim p1, p2 As Integer
            p1 = 1
            Do
                Try
                    p1 = InStr(p1, sip, "|" & fld)
                    If p1 <> 0 Then
                        p2 = InStr(p1 + 2, sip, "|")
                        ret.Add(Mid(sip, p1 + 3, p2 - p1 - 3))
                        p1 = p2
                    Else
                        Exit Do
                    End If
                Catch ex As Exception
                    p1 = p1 + 1
                End Try
            Loop
            Return ret
        End Function

    End Class

    Public Class ClsTransaction
        Public OpenCase As Boolean = False

        Sub Clear()
            OpenCase = False
        End Sub
    End Class


    Public Serial1_Okay As Boolean = False
    Public EnergySaving As Boolean = False
    ''' <summary>
    ''' LoadSIP2 writes HoldsReady as well as updating the patron fields.
    ''' </summary>
    Public HoldsReady As Double = 0, OverdueItems As Double = 0
    Public KeyPadEntry As String = "", KeyPadHead As String = "Admin Password"
    Public ComputerID As String = ""
    Public LibraryName As String = ""
    Public LabelPrinter As String = ""

    Public LastFoundItemID As String = ""
    Public PatronName As String = ""
    Public PatronID As String = ""
    Public PatronPassword As String = ""
    Public ItemID As String = ""
    Public FlagFullScreen As Boolean = False
    Public FlagDebugMode As Boolean = False
    ''' <summary>
    ''' Indexed by Messages. It stays empty until MessageInit runs.
    ''' </summary>
    Private Msg(Messages.Last) As Object

    Sub MessageInit()
        Msg(Messages.Welcome) = "Welcome to the Self Checkout Station!"
        Msg(Messages.Scan) = "Scan your library card by placing it in the tray with the bar code facing up."
    End Sub

    Public OptPassRequired As Boolean = False
    Public OptPassNumeric As Boolean = True

    Public PaidByCard As Boolean = False
    Public CardNumber As String = ""
    Public CardName As String = ""

    Public ReceiptPatronID As String = ""
    Public ReceiptPatronName As String = ""
    Private _ReceiptItemCount As Integer = 0

    Public Property ReceiptItemCount As Integer
        Get
            Return _ReceiptItemCount
        End Get
        Set(value As Integer)
            _ReceiptItemCount = value
        End Set
    End Property

    ''' <summary>
    ''' Upper bound 100 gives 101 slots, indexes 0 to 100.
    ''' </summary>
    Public ReceiptItemTitle(100) As String
    Public ReceiptItemID(100) As String
    Public ReceiptItemType(100) As String
    Public ReceiptDueDate(100) As String

    Public VideoPlayContinuous As Boolean = True

    Public FeeType As String = "04"
    Public PaymentType As String = "00"

    Public CurrencyType As String = "USD"

    Public HoldMode As String = "+" '+ place / - clear / S suspend

    Public delimiter As String = "|"
    ''' <summary>
    ''' Preset values for SIP2 fields, named by their tags. They are separate from the Response
    ''' table.
    ''' </summary>
    Public AA As String = "test0610033"
    Public AB As String = "test0405"
    Public AC As String = ""
    Public AD As String = ""
    Public AL As String = "Possible Tampering"
    Public AO As String = "3"
    Public AP As String = "GRANTS PASS, OR"
    Public BK As String = "X456G"
    Public BO As String = "Y"
    Public BV As String = "0"
    Public BW As Date = Now.AddDays(7)
    Public CG As String = "Over due children's book. (5 cents per day up to $1.00.)"
    Public CN As String = "1234555231001"
    Public CO As String = ""
    Public CP As String = "ARROWOOD"

    Public Lang As String = "ENG"

    ''' <summary>
    ''' Passes the event type, source and text straight to frmEvent.LogEvt.
    ''' </summary>
    Sub Evt(typ As String, src As String, ev As String)
        frmEvent.LogEvt(typ, src, ev)
    End Sub

    Private _NinetySix As Boolean = False
    Public Property NinetySix As Boolean
        Get
            Return _NinetySix
        End Get
        Set(value As Boolean)
            _NinetySix = value
        End Set
    End Property


    ''' <summary>
    ''' One TcpClient instance is created at module load and shared by all callers.
    ''' </summary>
    Public tcpClient As New TcpClient

    ''' <summary>
    ''' When a equals b the result is b. Min below behaves the same way.
    ''' </summary>
    Function Max(a As Double, b As Double) As Double
        If a > b Then
            Return a
        Else
            Return b
        End If
    End Function

    Function Min(a As Double, b As Double) As Double
        If a < b Then
            Return a
        Else
            Return b
        End If

    End Function

    ''' <summary>
    ''' Gives the left offset that centers a 1024-wide layout. A 1920-wide working area gives 448.
    ''' Widths up to 1030, and debug mode, give 0.
    ''' </summary>
    Public Function ScreenLeft() As Integer
        Dim W As Integer = PrimaryScreen.WorkingArea.Width
        If FlagDebugMode Then W = 1024
        ' "/" yields a Double, which converts back to Integer with banker's rounding.
        If W > 1030 Then Return ((W - 1024) / 2) Else Return 0
    End Function

    ''' <summary>
    ''' Maximizes the form without a border or control box, then shifts its controls by the same
    ''' offset ScreenLeft computes. Any failure while moving them is ignored.
    ''' </summary>
    Public Sub FullScreen(frm As Form)
        frm.WindowState = FormWindowState.Maximized
        frm.ControlBox = False
        frm.FormBorderStyle = FormBorderStyle.None
        ' Under Mono a window manager forgets the maximized state of a hidden window, so each
        ' screen would come back at its normal size when shown again: maximize it anew.
        AddHandler frm.VisibleChanged, Sub()
                                           If frm.Visible Then frm.BeginInvoke(Sub()
                                                                                   frm.WindowState = FormWindowState.Normal
                                                                                   frm.WindowState = FormWindowState.Maximized
                                                                               End Sub)
                                       End Sub
        ' This uses the real screen width even when FlagDebugMode is set.
        Dim W As Integer = PrimaryScreen.WorkingArea.Width
        If W > 1030 Then
            Try
                Dim r As Integer = (W - 1024) / 2
                MoveControls(frm.Controls, r)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moves only the controls in the given collection. Children inside a container move with their
    ''' parent.
    ''' </summary>
    Public Sub MoveControls(ctls As Form.ControlCollection, move_to_right As Integer)
        ' Move all controls right.
        For Each ctl As Control In ctls
            Dim X As Integer = ctl.Location.X
            X = X + move_to_right
            Dim Y As Integer = ctl.Location.Y
            ctl.Location = New Point(X, Y)
        Next ctl
    End Sub

    ''' <summary>
    ''' Table-driven 16-bit checksum. It starts from 65535, and for each byte it shifts w right 8
    ''' bits and XORs in the table entry indexed by the low byte of w XOR the byte. There is no
    ''' final XOR, so results range from 0 to 65535.
    ''' </summary>
    Function Crc16(cp() As Byte, Optional Size As Long = -1) As Long
        ' Static, so the table survives between calls and is filled only once.
        Static dwPolynom As Long() = New Long(255) {}
        Dim i As Long
        Dim w As Long
        ' A negative Size (the default) means the whole array is used.
        If Size < 0 Then
            Size = UBound(cp) - LBound(cp) + 1
        End If
        ' Entry 1 is nonzero once filled, so a zero there means this is the first call.
        If dwPolynom(1) = 0 Then
            dwPolynom(0) = 0
            dwPolynom(1) = 4489
            dwPolynom(2) = 8978
            dwPolynom(3) = 12955
            dwPolynom(4) = 17956
            dwPolynom(5) = 22445
            dwPolynom(6) = 25910
            dwPolynom(7) = 29887
            dwPolynom(8) = 35912
            dwPolynom(9) = 40385
            dwPolynom(10) = 44890
            dwPolynom(11) = 48851
            dwPolynom(12) = 51820
            dwPolynom(13) = 56293
            dwPolynom(14) = 59774
            dwPolynom(15) = 63735
            dwPolynom(16) = 4225
            dwPolynom(17) = 264
            dwPolynom(18) = 13203
            dwPolynom(19) = 8730
            dwPolynom(20) = 22181
            dwPolynom(21) = 18220
            dwPolynom(22) = 30135
            dwPolynom(23) = 25662
            dwPolynom(24) = 40137
            dwPolynom(25) = 36160
            dwPolynom(26) = 49115
            dwPolynom(27) = 44626
            dwPolynom(28) = 56045
            dwPolynom(29) = 52068
            dwPolynom(30) = 63999
            dwPolynom(31) = 59510
            dwPolynom(32) = 8450
            dwPolynom(33) = 12427
            dwPolynom(34) = 528
            dwPolynom(35) = 5017
            dwPolynom(36) = 26406
            dwPolynom(37) = 30383
            dwPolynom(38) = 17460
            dwPolynom(39) = 21949
            dwPolynom(40) = 44362
            dwPolynom(41) = 48323
            dwPolynom(42) = 36440
            dwPolynom(43) = 40913
            dwPolynom(44) = 60270
            dwPolynom(45) = 64231
            dwPolynom(46) = 51324
            dwPolynom(47) = 55797
            dwPolynom(48) = 12675
            dwPolynom(49) = 8202
            dwPolynom(50) = 4753
            dwPolynom(51) = 792
            dwPolynom(52) = 30631
            dwPolynom(53) = 26158
            dwPolynom(54) = 21685
            dwPolynom(55) = 17724
            dwPolynom(56) = 48587
            dwPolynom(57) = 44098
            dwPolynom(58) = 40665
            dwPolynom(59) = 36688
            dwPolynom(60) = 64495
            dwPolynom(61) = 60006
            dwPolynom(62) = 55549
            dwPolynom(63) = 51572
            dwPolynom(64) = 16900
            dwPolynom(65) = 21389
            dwPolynom(66) = 24854
            dwPolynom(67) = 28831
            dwPolynom(68) = 1056
            dwPolynom(69) = 5545
            dwPolynom(70) = 10034
            dwPolynom(71) = 14011
            dwPolynom(72) = 52812
            dwPolynom(73) = 57285
            dwPolynom(74) = 60766
            dwPolynom(75) = 64727
            dwPolynom(76) = 34920
            dwPolynom(77) = 39393
            dwPolynom(78) = 43898
            dwPolynom(79) = 47859
            dwPolynom(80) = 21125
            dwPolynom(81) = 17164
            dwPolynom(82) = 29079
            dwPolynom(83) = 24606
            dwPolynom(84) = 5281
            dwPolynom(85) = 1320
            dwPolynom(86) = 14259
            dwPolynom(87) = 9786
            dwPolynom(88) = 57037
            dwPolynom(89) = 53060
            dwPolynom(90) = 64991
            dwPolynom(91) = 60502
            dwPolynom(92) = 39145
            dwPolynom(93) = 35168
            dwPolynom(94) = 48123
            dwPolynom(95) = 43634
            dwPolynom(96) = 25350
            dwPolynom(97) = 29327
            dwPolynom(98) = 16404
            dwPolynom(99) = 20893
            dwPolynom(100) = 9506
            dwPolynom(101) = 13483
            dwPolynom(102) = 1584
            dwPolynom(103) = 6073
            dwPolynom(104) = 61262
            dwPolynom(105) = 65223
            dwPolynom(106) = 52316
            dwPolynom(107) = 56789
            dwPolynom(108) = 43370
            dwPolynom(109) = 47331
            dwPolynom(110) = 35448
            dwPolynom(111) = 39921
            dwPolynom(112) = 29575
            dwPolynom(113) = 25102
            dwPolynom(114) = 20629
            dwPolynom(115) = 16668
            dwPolynom(116) = 13731
            dwPolynom(117) = 9258
            dwPolynom(118) = 5809
            dwPolynom(119) = 1848
            dwPolynom(120) = 65487
            dwPolynom(121) = 60998
            dwPolynom(122) = 56541
            dwPolynom(123) = 52564
            dwPolynom(124) = 47595
            dwPolynom(125) = 43106
            dwPolynom(126) = 39673
            dwPolynom(127) = 35696
            dwPolynom(128) = 33800
            dwPolynom(129) = 38273
            dwPolynom(130) = 42778
            dwPolynom(131) = 46739
            dwPolynom(132) = 49708
            dwPolynom(133) = 54181
            dwPolynom(134) = 57662
            dwPolynom(135) = 61623
            dwPolynom(136) = 2112
            dwPolynom(137) = 6601
            dwPolynom(138) = 11090
            dwPolynom(139) = 15067
            dwPolynom(140) = 20068
            dwPolynom(141) = 24557
            dwPolynom(142) = 28022
            dwPolynom(143) = 31999
            dwPolynom(144) = 38025
            dwPolynom(145) = 34048
            dwPolynom(146) = 47003
            dwPolynom(147) = 42514
            dwPolynom(148) = 53933
            dwPolynom(149) = 49956
            dwPolynom(150) = 61887
            dwPolynom(151) = 57398
            dwPolynom(152) = 6337
            dwPolynom(153) = 2376
            dwPolynom(154) = 15315
            dwPolynom(155) = 10842
            dwPolynom(156) = 24293
            dwPolynom(157) = 20332
            dwPolynom(158) = 32247
            dwPolynom(159) = 27774
            dwPolynom(160) = 42250
            dwPolynom(161) = 46211
            dwPolynom(162) = 34328
            dwPolynom(163) = 38801
            dwPolynom(164) = 58158
            dwPolynom(165) = 62119
            dwPolynom(166) = 49212
            dwPolynom(167) = 53685
            dwPolynom(168) = 10562
            dwPolynom(169) = 14539
            dwPolynom(170) = 2640
            dwPolynom(171) = 7129
            dwPolynom(172) = 28518
            dwPolynom(173) = 32495
            dwPolynom(174) = 19572
            dwPolynom(175) = 24061
            dwPolynom(176) = 46475
            dwPolynom(177) = 41986
            dwPolynom(178) = 38553
            dwPolynom(179) = 34576
            dwPolynom(180) = 62383
            dwPolynom(181) = 57894
            dwPolynom(182) = 53437
            dwPolynom(183) = 49460
            dwPolynom(184) = 14787
            dwPolynom(185) = 10314
            dwPolynom(186) = 6865
            dwPolynom(187) = 2904
            dwPolynom(188) = 32743
            dwPolynom(189) = 28270
            dwPolynom(190) = 23797
            dwPolynom(191) = 19836
            dwPolynom(192) = 50700
            dwPolynom(193) = 55173
            dwPolynom(194) = 58654
            dwPolynom(195) = 62615
            dwPolynom(196) = 32808
            dwPolynom(197) = 37281
            dwPolynom(198) = 41786
            dwPolynom(199) = 45747
            dwPolynom(200) = 19012
            dwPolynom(201) = 23501
            dwPolynom(202) = 26966
            dwPolynom(203) = 30943
            dwPolynom(204) = 3168
            dwPolynom(205) = 7657
            dwPolynom(206) = 12146
            dwPolynom(207) = 16123
            dwPolynom(208) = 54925
            dwPolynom(209) = 50948
            dwPolynom(210) = 62879
            dwPolynom(211) = 58390
            dwPolynom(212) = 37033
            dwPolynom(213) = 33056
            dwPolynom(214) = 46011
            dwPolynom(215) = 41522
            dwPolynom(216) = 23237
            dwPolynom(217) = 19276
            dwPolynom(218) = 31191
            dwPolynom(219) = 26718
            dwPolynom(220) = 7393
            dwPolynom(221) = 3432
            dwPolynom(222) = 16371
            dwPolynom(223) = 11898
            dwPolynom(224) = 59150
            dwPolynom(225) = 63111
            dwPolynom(226) = 50204
            dwPolynom(227) = 54677
            dwPolynom(228) = 41258
            dwPolynom(229) = 45219
            dwPolynom(230) = 33336
            dwPolynom(231) = 37809
            dwPolynom(232) = 27462
            dwPolynom(233) = 31439
            dwPolynom(234) = 18516
            dwPolynom(235) = 23005
            dwPolynom(236) = 11618
            dwPolynom(237) = 15595
            dwPolynom(238) = 3696
            dwPolynom(239) = 8185
            dwPolynom(240) = 63375
            dwPolynom(241) = 58886
            dwPolynom(242) = 54429
            dwPolynom(243) = 50452
            dwPolynom(244) = 45483
            dwPolynom(245) = 40994
            dwPolynom(246) = 37561
            dwPolynom(247) = 33584
            dwPolynom(248) = 31687
            dwPolynom(249) = 27214
            dwPolynom(250) = 22741
            dwPolynom(251) = 18780
            dwPolynom(252) = 15843
            dwPolynom(253) = 11370
            dwPolynom(254) = 7921
            dwPolynom(255) = 3960
        End If
        w = 65535              ' init value
        For i = LBound(cp) To LBound(cp) + Size - 1
            ' Integer division by 256 is a right shift by 8, and AND &HFF keeps the index within 0
            ' to 255.
            w = (w \ 256) Xor dwPolynom((w Xor cp(i)) And &HFF)
        Next
        Crc16 = w
    End Function

    ''' <summary>
    ''' Writes each character's Asc code as two uppercase hex digits joined by sep, with no trailing
    ''' sep. ToHex("AB", " ") gives "41 42", and an empty string gives "".
    ''' </summary>
    Function ToHex(a As String, sep As String) As String
        Dim x1 As String
        Dim z As Integer
        Dim s As String = ""
        For i = 1 To Len(a)
            x1 = Mid(a, i, 1)
            z = Asc(x1)
            ' Padding with "00" and keeping the last two characters gives single digits a leading
            ' zero, while codes above FF keep only their low two digits.
            x1 = "00" & Hex(z)
            x1 = x1.Substring(Len(x1) - 2)
            s = s & x1
            If i = Len(a) Then Exit For
            s = s & sep
        Next
        Return s
    End Function

End Module
