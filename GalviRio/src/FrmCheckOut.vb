''' <summary>
''' Runs the item-scanning screen of a self-checkout as a state machine driven by tmrMain, one step
''' per tick. Each item goes from waiting on the tray, through barcode reading and SIP2 requests
''' sent by frmNet, to a row in the dgv grid, desensitizing, and waiting for the tray to empty.
''' Replies are polled through frmNet.SIPreplyReady and read from the shared
''' sip.item.item.currentitem, so each waiting state clears the flag before the next request. Start
''' resets everything, adds any existing-fees row under the ID "BV" and enables the timers. Done and
''' the Goto methods rebuild the item list from the grid, stop the timers and hand off to the card,
''' payment, receipt or case-opener screens.
''' </summary>
Public Class FrmCheckOut

#Region "state machine variable definitions"
    Private Entry As String = ""   ' Barcode buffer
    ''' <summary>
    ''' Set by the player events and by PlayerStateCheck when the video ends or stops. The
    ''' video-repeat timer reads it and clears it when it restarts the clip.
    ''' </summary>
    Private VideoPlayAgain As Boolean = False
    Dim NormalTextColor As Color

    ''' <summary>
    ''' Only tmrMain's tick acts on these states. The normal item path is WaitingItem0,
    ''' WaitingItem1, WaitingItem2, a SIP wait state, ThicknessOkay, ColorDelay1, ColorDelay2,
    ''' WaitingPleaseRemove, WaitEmpty and back to WaitingItem0; the C10 to C12 states hold the
    ''' modal dialogs.
    ''' </summary>
    Enum States
        Inactive = 0
        WaitingItem0
        WaitingItem1
        WaitingItem2 'waiting for library barcode
        WaitingSIPItemProperties
        WaitingSIPcheckout
        DisplayError
        WaitingPleaseRemove
        SecurityStarted
        SecurityDone
        ThicknessCheck
        ThicknessWaitValidData
        ThicknessFailed
        ThicknessOkay
        ColorDelay1
        ColorDelay2
        WaitEmpty
        Receipt
        ThankYou
        C10_WaitMultipleItemDialog
        C11_Override
        C12_WaitFeeAcknowledgeDialog
        WaitingSIPcheckin
    End Enum
    ''' <summary>
    ''' While this is Inactive the tick's Select does nothing and the video-repeat timer exits
    ''' early. Done and TimersStopForScreenExit set it; TimersInitialize sets WaitingItem0.
    ''' </summary>
    Dim MyState As States = States.Inactive
    ''' <summary>
    ''' True from Start until the first DisplayPrompts call, which shows the first-item prompt and
    ''' plays its sound once and then clears this.
    ''' </summary>
    Dim FirstItem As Boolean = True
#End Region

#Region "states"
    Dim CurrentVideo As String = ""
    ''' <summary>
    ''' Set after an override is chosen, so the next successful checkout reply skips the
    ''' barcode-direction check and goes straight to ThicknessOkay. Start clears it.
    ''' </summary>
    Dim OverrideFlag As Boolean = False
    ''' <summary>
    ''' Fee acceptance for the current item only; ColorDelay2 clears it after listing unless
    ''' FeeAcknowledgedAll was set by the Yes answer in the fee dialog.
    ''' </summary>
    Dim FeeAcknowledged As Boolean = False
    Dim FeeAcknowledgedAll As Boolean = False
    Dim ViewMyAccount_Flag As Boolean = False
    ''' <summary>
    ''' Set by the Done button or a "Done" voice command and left set; WaitingItem1 and WaitingItem2
    ''' finish the session only once DoneDisable has counted down to zero.
    ''' </summary>
    Dim DonePressed_Flag As Boolean = False
    ''' <summary>
    ''' Grows by 3 for each printable key typed and is reset to 0 when a typed entry is submitted.
    ''' While Done is pending it drops by 1 per tick, so a keyboard entry in progress delays Done;
    ''' for example four typed keys give 12, which is 12 ticks of delay.
    ''' </summary>
    Dim DoneDisable As Long = 0
    ''' <summary>
    ''' The resting background; ThicknessOkay turns the form plum, and WaitingItem0 and the
    ''' remove-item prompts restore this. Start replaces it for two libraries.
    ''' </summary>
    Dim MyBackColor As Color = Color.Blue
#End Region

    Dim DoneReminderTimeElapsed As Double = 0
    ''' <summary>
    ''' Milliseconds an error message has been shown, added each tick while ErrorFlag is set.
    ''' DisplayError resets it, and above 7000 the normal prompts come back.
    ''' </summary>
    Dim ErrMsgTime As Double = 0
    Dim ErrorFlag As Boolean
    Dim CDthickErrtimeout As Double = 0
    Dim WaitUltrasonicValid As Double = 0
    ''' <summary>
    ''' Read from the ",F" or ",R" suffix of the last barcode and compared in WaitingSIPcheckout
    ''' with the direction set for the item's media type.
    ''' </summary>
    Dim BarDirection As Opt.Options.BarcodeDirectionTypes
    Dim TestCode As Boolean = False
    ''' <summary>
    ''' The barcode being processed, without its direction suffix; it is cleared when a scan is
    ''' rejected before any request is sent.
    ''' </summary>
    Dim CurrentItemID As String = ""
    ''' <summary>
    ''' Milliseconds since the last SIP request, grown by tmrMain.Interval per tick; above
    ''' NetTimeLimit a network error is shown. At a 250 ms interval the 25th tick reaches 6250 and
    ''' times out.
    ''' </summary>
    Dim NetElapsed As Double = 0
    Const NetTimeLimit As Integer = 6000
    Public ultra_bypass As Boolean = True
    Dim ultrasonic_timeout As Double = 0
    Dim ultra_bypass_now As Boolean = False


    Enum Errors
        None
        InvalidItem
        InvalidClass
        MaxItemsExceeded
        UpsideDown
        Wait
        Remove
        Network
        Password
        Longer
        Detuning
        UPCbarcode
        MediaHandling
        GotoDesk
    End Enum

    ''' <summary>
    ''' Layouts of the done and pay buttons chosen by ChangeDoneButton; Reset is never computed
    ''' there, so it only serves as the starting value.
    ''' </summary>
    Enum DoneButtonTypes
        Reset = -1
        Normal = 0
        Fines = 1
        MediaFees = 2
    End Enum

    ''' <summary>
    ''' Starting at Reset makes the first ChangeDoneButton call differ from any value it computes,
    ''' so the button layout is always applied once.
    ''' </summary>
    Dim DoneButtonType As DoneButtonTypes = DoneButtonTypes.Reset
    ''' <summary>
    ''' Runs on every tick but only for one library setting. Without coin payment the layout is
    ''' Normal. With coin payment, any patron fees give Fines, and a positive media fee takes
    ''' precedence and gives MediaFees because it is checked last. Controls are moved only when the
    ''' computed type differs from the stored one.
    ''' </summary>
    Sub ChangeDoneButton()
        If Master.Library <> Master.Libraries.Braridex Then Exit Sub

        Dim OldDoneButtonType As DoneButtonTypes = DoneButtonType
        Dim NewDoneButtonType As DoneButtonTypes = DoneButtonType

        If Opt.Payment.CoinEnabled Then
            NewDoneButtonType = DoneButtonTypes.Normal

            If Patron.Hasfees Then
                NewDoneButtonType = DoneButtonTypes.Fines
            End If

            If TotalMediaFee > 0 Then
                NewDoneButtonType = DoneButtonTypes.MediaFees
            End If
        Else
            NewDoneButtonType = DoneButtonTypes.Normal

        End If

        If NewDoneButtonType <> OldDoneButtonType Then
            Select Case NewDoneButtonType
                Case DoneButtonTypes.Normal
                    btnDoneNew.Location = New System.Drawing.Point(228 + ScreenLeft(), 236)
                    btnDoneNew.TextSmall = ""
                    lblDone.Visible = True
                    btnDonePay.Visible = False
                Case DoneButtonTypes.Fines
                    lblDone.Visible = False
                    btnDoneNew.Location = New System.Drawing.Point(100 + ScreenLeft(), 236)
                    btnDoneNew.TextSmall = "EXIT"
                    btnDonePay.Visible = True
                    btnDonePay.TextSmall = "PAY"
                Case DoneButtonTypes.MediaFees
                    btnDoneNew.Location = New System.Drawing.Point(228 + ScreenLeft(), 236)
                    btnDoneNew.TextSmall = "PAY"
                    lblDone.Visible = True
                    btnDonePay.Visible = False
            End Select
        End If

        DoneButtonType = NewDoneButtonType

    End Sub
    ''' <summary>
    ''' Sum of the dPrice cells, kept by DisplayAmtDue; the fee row counts towards it.
    ''' </summary>
    Dim TotalPrice As Decimal = 0
    ''' <summary>
    ''' TotalPrice minus the patron's existing fee amount, so only prices of newly listed items
    ''' remain. A positive value sends Done to payment.
    ''' </summary>
    Dim TotalMediaFee As Decimal = 0
    Dim PaymentRequired As Boolean = False
    Dim CasesToUnlock As Boolean = False
    ''' <summary>
    ''' Set by TmrAutoExit_Tick when the inactivity count passes the configured limit, and cleared
    ''' by every timer reset and by ResetActivityTimer.
    ''' </summary>
    Dim ScreenTimedOut As Boolean = False
    ''' <summary>
    ''' Counts ticks of tmrAutoExit, not milliseconds; ResetActivityTimer sets it back to 0 whenever
    ''' the patron does something.
    ''' </summary>
    Dim AutoExitTimer As Integer = 0

    ''' <summary>
    ''' Advances the checkout state machine by at most one state per tick; each case either waits by
    ''' leaving MyState unchanged or moves it on. Shared results travel through fields, frmNet flags
    ''' and sip.item.item.currentitem rather than arguments. After the Select, the error-message
    ''' timer runs regardless of the state.
    ''' </summary>
    Private Sub TmrMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMain.Tick
        ' Static so the plum-colour countdown set in ThicknessOkay survives between ticks.
        Static ColorDelayCount As Integer

        'states

        ChangeDoneButton()

        ' A spoken "Done" works the same way as pressing the Done button.
        If frmVoiceCommand.GetVoiceCommand = "Done" Then
            DonePressed_Flag = True
        End If

        If FlagDebugMode Then
        End If

        Static nostack As Boolean = False
        If nostack Then Exit Sub
        ' Shows the current state name on the debug label every tick.
        lblDebug3.Text = MyState.ToString

        Select Case MyState

            ' Restores the background after a success or error colour. When the tray sensor
            ' reports data, the scanner laser and light are switched off until the tray is found
            ' empty.
            Case States.WaitingItem0
                BackColor = MyBackColor
                If IOmod.X7D_TraySensor <> IOmod.TraySensorStatus.DataNotAvailable Then
                    frmNet.LaserStayOff()
                    frmNet.BarcodeLaserLightOff()

                End If
                DoneReminderTimeElapsed = 0
                AutoExitTimer = 0
                ultrasonic_timeout = 0
                ultra_bypass_now = True

                ' Without sensor data the state moves on at once. With data it waits for
                ' NoItemPresent, so an item still on the tray from the last scan cannot start a
                ' new one.
                If IOmod.X7D_TraySensor = IOmod.TraySensorStatus.DataNotAvailable Then MyState = States.WaitingItem1
                If (IOmod.X7D_TraySensor = IOmod.TraySensorStatus.NoItemPresent) Then MyState = States.WaitingItem1


            Case States.WaitingItem1

                ' An empty tray keeps the laser off. Anything else, including no sensor data,
                ' turns the barcode light on and moves to reading.
                If IOmod.X7D_TraySensor = IOmod.TraySensorStatus.NoItemPresent Then
                    frmNet.LaserStayOff()
                Else
                    frmNet.BarcodeLaserLightOn()
                    MyState = States.WaitingItem2

                End If
                ' The pending Done is honoured here too, so the patron can leave while the tray is
                ' empty; setting Inactive first stops further state work.
                If DonePressed_Flag Then
                    If DoneDisable > 0 Then
                        DoneDisable -= 1
                    Else
                        MyState = States.Inactive
                        Done()
                    End If
                End If

            Case States.WaitingItem2
                ' Fake is kept only when the patron ID starts with "99" and the system runs
                ' without an ILS or with demo items; otherwise a value left over from a test item
                ' is cleared before the next request.
                If Not ((Mid(Patron.ID, 1, 2) = "99") And (Opt.Options.ILS = Opt.Options.ILStypes.None Or Opt.Barcode.DemoItems)) Then
                    Fake = ""
                End If

                'test timeouts here
                DoneReminderTimeElapsed += tmrMain.Interval
                If FlagDebugMode Then frmTestCard.lblTimeout.Text = AutoExitTimer.ToString
                If DonePressed_Flag Then
                    If DoneDisable > 0 Then
                        DoneDisable -= 1
                    Else
                        Done()
                        Exit Select

                    End If

                End If
                ' ScreenTimedOut is raised by TmrAutoExit_Tick, so this finishes the session from
                ' the state machine as well.
                If ScreenTimedOut Then
                    ExitDueToTimeout()
                End If
                lblDebug.Text = "2= " + DoneReminderTimeElapsed.ToString

                If dgv.RowCount <> 0 Then
                    If DoneReminderTimeElapsed >= 15000 And DoneReminderTimeElapsed < 15000 + tmrMain.Interval Then
                    End If
                End If

                'check for barcode
                Dim barcode As String
                ' An empty string means no scan yet. The duplicate flag is cleared after every
                ' read, so it only reflects scans that happen while other states run.
                barcode = frmNet.BarCodeRead
                frmNet.BarcodeDupe = False
                If barcode <> "" Then
                    Evt("Barcode detected", "frmCheckOut", barcode)

                    ' Reads shorter than four characters are ignored without a message, and the
                    ' laser stays on for another try.
                    If Len(barcode) >= 4 Then
                        frmNet.BarcodeLaserLightOff()
                        ResetActivityTimer()

                        'determine barcode direction
                        If InStr(barcode, ",F") <> 0 Then
                            BarDirection = Opt.Options.BarcodeDirectionTypes.Forward
                            barcode = Mid(barcode, 1, InStr(barcode, ",F") - 1)
                        ElseIf InStr(barcode, ",R") <> 0 Then
                            BarDirection = Opt.Options.BarcodeDirectionTypes.Reverse
                            barcode = Mid(barcode, 1, InStr(barcode, ",R") - 1)
                        Else
                            BarDirection = Opt.Options.BarcodeDirectionTypes.Unknown

                        End If
                        CurrentItemID = barcode

                        ' IDs starting with "97" are refused with the UPC message, and the laser
                        ' is relit for the next scan.
                        If CurrentItemID.StartsWith("97") Then
                            DisplayError(Errors.UPCbarcode)
                            Language.Sound(Language.LangID, "071_upcbarcode")
                            frmNet.BarcodeLaserLightOn()
                            ResetActivityTimer()
                            CurrentItemID = ""
                            Exit Select

                        ElseIf Master.Library = Master.Libraries.Flathead AndAlso (CurrentItemID.Length > 5 And CurrentItemID.Length < 14) Then
                            DisplayError(Errors.UPCbarcode)
                            Language.Sound(Language.LangID, "071_upcbarcode")
                            frmNet.BarcodeLaserLightOn()
                            ResetActivityTimer()
                            CurrentItemID = ""
                            Exit Select

                        ElseIf CurrentItemID.StartsWith("97") Then
                            DisplayError(Errors.UPCbarcode)
                            Language.Sound(Language.LangID, "071_upcbarcode")
                            frmNet.BarcodeLaserLightOn()
                            ResetActivityTimer()
                            CurrentItemID = ""
                            Exit Select

                        ElseIf Opt.Barcode.ItemIDvalidationEnable AndAlso Not CurrentItemID.StartsWith(Opt.Barcode.ItemIDprefix) Then
                            If Opt.Barcode.ItemIDshowerr Then
                                DisplayError(Errors.InvalidItem)
                                Language.Sound(Language.LangID, "071_upcbarcode")
                            End If
                            frmNet.BarcodeLaserLightOn()
                            ResetActivityTimer()
                            CurrentItemID = ""
                            Exit Select

                        Else


                            'play sound wait here
                            If Not FrmDelcom.DelcomX7present Then
                                If Not Opt.Desensitizer.NoDesensitizer Then
                                    Language.Sound(Language.LangID, "053_wait")
                                End If
                            End If
                            DisplayError(Errors.Wait)
                            ' An item already in the grid skips the ILS and is only desensitized
                            ' again through ColorDelay2; the two hard-coded IDs are always sent to
                            ' the ILS even when listed.
                            If Not (CurrentItemID = "31724011081104" Or CurrentItemID = "31724011818711") AndAlso InTheList(CurrentItemID) Then
                                MyState = States.ThicknessOkay

                            Else

                                ' In offline mode no request is made; ColorDelay2 records the item
                                ' through FrmOffline instead.
                                If FrmOffline.OfflineInProgress Then
                                    MyState = States.ThicknessOkay
                                    Exit Select

                                End If

                                NetElapsed = 0
                                ' With the ILStypes.Koha setting, an item the patron already holds
                                ' is sent as a renewal (SIP2 29) instead of a checkout.
                                If Opt.Options.ILS = Opt.Options.ILStypes.Koha AndAlso Patron.HasThisItem(CurrentItemID) Then
                                    RequestItemRenewal(CurrentItemID)
                                    MyState = States.WaitingSIPcheckout

                                ElseIf Master.Library = Master.Libraries.Telvavia OrElse _
                                       Master.Library = Master.Libraries.RalvoTro OrElse _
                                       Master.Library = Master.Libraries.Solvifen OrElse _
                                       ComputerID.ToUpper = "C9FMFJ1" Then

                                    ' For these libraries and one ComputerID, an item-information
                                    ' request (SIP2 17) comes first, so WaitingSIPItemProperties
                                    ' can refuse some media types before any checkout is sent.
                                    RequestItemInfo(CurrentItemID)
                                    MyState = States.WaitingSIPItemProperties

                                Else
                                    RequestItemCheckout(CurrentItemID)
                                    MyState = States.WaitingSIPcheckout
                                End If

                            End If
                        End If
                    End If

                End If

            ' Waits for the item-information reply. When the time limit passes it shows the
            ' network error and moves to WaitEmpty. The flag is cleared and the timer reset before
            ' the reply is used, so the next request starts a fresh count.
            Case States.WaitingSIPItemProperties
                'does this item check out?
                NetElapsed += tmrMain.Interval
                If NetElapsed > NetTimeLimit Then
                    NetElapsed = 0
                    MyState = States.WaitEmpty
                    DisplayError(Errors.Network)
                    Language.Sound(Language.LangID, "056_see_desk")
                End If
                If Not frmNet.SIPreplyReady Then Exit Select
                frmNet.SIPreplyReady = False
                NetElapsed = 0

                'this batch does some media type trickery
                Dim error_check As Boolean
                Dim mt_temp As Decimal


                ' For one library, media type 9 and the listed itype codes are refused and the
                ' patron is sent to the desk before any checkout. Val turns text such as "009"
                ' into 9.
                If Master.Library = Master.Libraries.RalvoTro Then
                    If Val(sip.item.item.currentitem.mediatype) = 9 Then
                        MyState = States.WaitingItem0
                        DisplayError(Errors.GotoDesk)
                        Language.Sound(Language.LangID, "056_see_desk")
                        Exit Select

                    End If

                    error_check = False
                    Select Case sip.item.item.currentitem.itype
                        Case "BLUR", "BLU", "BRE", "BRG", "BRGNR", "BRPG", _
                            "BPGNR", "BRP13", "B13NR", "BRR", "BRRNR", "BRTV", "BRJNF", "BRNF", "MCD"
                            error_check = True

                    End Select
                    If error_check Then
                        MyState = States.WaitingItem0
                        DisplayError(Errors.GotoDesk)
                        Language.Sound(Language.LangID, "056_see_desk")
                        Exit Select
                    End If
                End If

                If Master.Library = Master.Libraries.Solvifen Then
                    mt_temp = Val(sip.item.item.currentitem.mediatype)
                    ' Both bounds are exclusive, so media types 4, 5 and 6 go to the desk; for
                    ' example "006" is refused and "007" continues to checkout.
                    If mt_temp > 3 And mt_temp < 7 Then
                        MyState = States.WaitingItem0
                        DisplayError(Errors.GotoDesk)
                        Language.Sound(Language.LangID, "056_see_desk")
                        Exit Select
                    End If
                End If

                ' Only items that passed the screening get here; NetElapsed was already reset when
                ' the reply arrived.
                RequestItemCheckout(CurrentItemID)
                MyState = States.WaitingSIPcheckout

            ' Waits for a checkout, renewal or override reply. The media type and itype are copied
            ' to frmDatabase, and Logsip2 records the result with Okay set from RspCheckOutOK.
            Case States.WaitingSIPcheckout
                'did it go okay?
                NetElapsed += tmrMain.Interval
                If NetElapsed > NetTimeLimit Then
                    NetElapsed = 0
                    MyState = States.WaitEmpty
                    DisplayError(Errors.Network)
                    Language.Sound(Language.LangID, "056_see_desk")
                End If
                If Not frmNet.SIPreplyReady Then Exit Select
                frmNet.SIPreplyReady = False

                frmDatabase.MediaType = sip.item.item.currentitem.mediatype
                frmDatabase.Itype = sip.item.item.currentitem.itype

                Dim itm As String
                itm = sip.item.item.currentitem.itype

                'response should start with "121000"
                If RspCheckOutOK <> "1" Then
                    frmDatabase.Okay = False
                Else
                    frmDatabase.Okay = True
                End If
                frmDatabase.Logsip2(False)

                ' On refusal frmOverride is filled so the override panel can be used. An AF screen
                ' message containing "ASSOCIATED MATERIALS" in any letter case opens the
                ' multiple-item dialog instead of the error, if that option is on.
                If RspCheckOutOK <> "1" Then
                    'override screen
                    frmOverride.PatronID = AA
                    frmOverride.PatronName = Fixname(PatronName)
                    frmOverride.ItemID = sip.item.item.currentitem.id
                    frmOverride.ItemTitle = sip.item.item.currentitem.title
                    frmOverride.Message = sip.item.item.currentitem.message
                    If InStr(UCase(GetResponse("AF")), "ASSOCIATED MATERIALS") <> 0 Then
                        If Opt.Patron.Options.AssociatedItems Then
                            MyState = States.C10_WaitMultipleItemDialog
                            Language.Sound(Language.LangID, "057_partofset")
                            Exit Select

                        End If
                    End If

                    DisplayError(Errors.InvalidClass)
                    Language.Sound("", "aoogahorn2")
                    Language.Sound(Language.LangID, "056_see_desk")
                    MyState = States.WaitingItem0

                    ' These values are kept after the error so a later click on pnlOverride can
                    ' open the override dialog for this item; that click does nothing while ItemID
                    ' is empty.
                    frmOverride.PatronID = AA
                    frmOverride.PatronName = Fixname(PatronName)
                    frmOverride.ItemID = CurrentItemID
                    frmOverride.ItemTitle = GetResponse("AJ")
                    frmOverride.Message = GetResponse("AF")

                    Exit Select
                End If
                'we just finished a sip2 transaction
                frmOverride.ItemID = ""
                LastFoundItemID = CurrentItemID
                DisplayPrompts()

                ' An override skips the direction check. Otherwise the media type picks the
                ' required barcode direction: values above 10 and non-numeric text fall back to
                ' entry 0, so "015" uses entry 0.
                If OverrideFlag Then
                    MyState = States.ThicknessOkay
                Else
                    'If this item has correct upsidedown requirements, select it for checkout.
                    'Otherwise, deselect it from checkout.
                    Dim mt_number As Integer
                    Dim BarDirectionCardNeeds As Opt.Options.BarcodeDirectionTypes
                    mt_number = CInt(Val(sip.item.item.currentitem.mediatype))
                    If mt_number > 10 Then mt_number = 0
                    BarDirectionCardNeeds = Opt.Options.BarcodeDirection(mt_number)

                    ' The error is raised only when both the required and the read direction are
                    ' known and they differ; an Unknown on either side accepts the item.
                    If BarDirectionCardNeeds <> Opt.Options.BarcodeDirectionTypes.Unknown AndAlso Not BarDirection = BarDirectionCardNeeds AndAlso Not BarDirection = Opt.Options.BarcodeDirectionTypes.Unknown Then
                        DisplayError(Errors.UpsideDown)
                        Language.Sound(Language.LangID, "upsidedown")
                        Player.URL = MediaFolder & "backwards.wmv"
                        Player.Ctlcontrols.play()
                        Try
                            Dim itype As String = ""
                            itype = sip.item.item.currentitem.mediatype
                            Try
                                ' The ILS has already checked the item out, so it gets a hidden
                                ' grid row without desensitizing. When the patron scans it again
                                ' the right way up, InTheList finds it and ColorDelay2 makes the
                                ' row visible and desensitizes the item.
                                ListViewTitle(sip.item.item.currentitem.title, CurrentItemID,
                                              itype, PatronID,
                                              sip.item.item.currentitem.duedate, sip.item.item.currentitem.price, False, False)
                                ' create sip2item from .currentitem and add to .currentitemlist
                                Dim sip2i As New sip.item.item.Sip2item
                                sip2i = sip.item.item.currentitem.Clone
                                sip.item.item.currentitemlist.Add(sip2i)
                            Catch ex As Exception

                            End Try

                        Catch ex As Exception

                        End Try
                        MyState = States.WaitingItem0

                    Else
                        MyState = States.ThicknessOkay

                    End If
                End If

            ' Both thickness states only pass through, so either one ends in ThicknessOkay on the
            ' following tick.
            Case States.ThicknessCheck
                MyState = States.ThicknessWaitValidData

            Case States.ThicknessWaitValidData
                MyState = States.ThicknessOkay


            ' Holds for more than 5000 ms of ticks, then resets the barcode reader and waits for
            ' the tray to empty.
            Case States.ThicknessFailed
                CDthickErrtimeout += tmrMain.Interval
                If CDthickErrtimeout > 5000 Then
                    frmNet.BarcodeReset()
                    MyState = States.WaitEmpty
                End If

            ' Shows a plum background as a success signal and starts a three-tick countdown before
            ' the item is listed.
            Case States.ThicknessOkay
                'comparison to upside down
                BackColor = Color.Plum
                Refresh()
                ColorDelayCount = 3
                MyState = States.ColorDelay1

            Case States.ColorDelay1
                ' With a count of 3 the values go 2, 1, 0, so the third ColorDelay1 tick moves on
                ' to ColorDelay2.
                ColorDelayCount -= 1
                If ColorDelayCount < 1 Then
                    MyState = States.ColorDelay2
                End If

            ' Lists the item and desensitizes it. An item already in the grid, other than the two
            ' hard-coded IDs, only has its row updated; a new item is added from the last reply,
            ' or from the offline record when offline.
            Case States.ColorDelay2
                'item may have been successfully sensitized.
                Dim AlreadyListed As Boolean = False
                If InTheList(CurrentItemID) Then
                    AlreadyListed = True
                End If
                If modGlobals.ItemID.Contains("31724011081104") Or modGlobals.ItemID.Contains("31724011818711") Then
                    AlreadyListed = False
                End If
                If AlreadyListed Then
                    ListViewTitle("", CurrentItemID, "", PatronID, "", "", True)

                Else
                    ' A copy of the reply item is kept in currentitemlist; ReloadItemList later
                    ' rebuilds that list from the grid before leaving the screen.
                    Try
                        Dim sip2i As New sip.item.item.Sip2item
                        sip2i = sip.item.item.currentitem.Clone
                        sip.item.item.currentitemlist.Add(sip2i)
                    Catch ex As Exception

                    End Try
                    Dim l_item_mt As String
                    l_item_mt = ""
                    If Not FrmOffline.OfflineInProgress Then

                        Dim x_title As String = sip.item.item.currentitem.title
                        Dim x_itemid As String = CurrentItemID
                        l_item_mt = sip.item.item.currentitem.mediatype
                        Dim x_patronid As String = AA
                        Dim x_duedate As String = sip.item.item.currentitem.duedate
                        Dim x_price As String = sip.item.item.currentitem.price

                        'this is to check for fees and price
                        If Val(x_price) <> 0 And Opt.MediaFees.Enabled Then
                            If Not FeeAcknowledged Then
                                MyState = States.C12_WaitFeeAcknowledgeDialog
                                Exit Select

                            End If
                        End If

                        ListViewTitle(x_title, x_itemid, l_item_mt, x_patronid, x_duedate, x_price, True)
                        ' Acceptance covers one item unless the patron chose to accept all fees.
                        If Not FeeAcknowledgedAll Then FeeAcknowledged = False


                    Else ' this is the offline section
                        ' Offline rows get a generic title ending in the last five characters of
                        ' the ID, for example "...**67890" for an ID ending 67890, and media type
                        ' "000".
                        Dim new_title As String
                        new_title = "Item Checked Out **"
                        new_title += Strings.Right(CurrentItemID, 5)
                        Dim new_itemid As String = CurrentItemID
                        l_item_mt = "000"
                        Dim new_patronid As String = AA
                        Dim new_duedate As String = "Unavailable*"
                        'we now change the due date of DVDs offline
                        ShowOfflineDueDate()

                        ' If FrmOffline cannot save the record, nothing is listed and the patron
                        ' is sent to the desk.
                        If Not FrmOffline.SaveOffLine(new_patronid, new_itemid, new_duedate) Then
                            ' Not recorded, so not checked out: the patron takes it to the desk.
                            MyState = States.WaitEmpty
                            DisplayError(Errors.GotoDesk)
                            Language.Sound(Language.LangID, "056_see_desk")
                            Exit Select
                        End If

                        Dim price As String = ""

                        ListViewTitle(new_title, new_itemid, l_item_mt, new_patronid, new_duedate, price, False)


                    End If

                End If
                ' Every path that lists an item ends here; the fee dialog, offline failure and
                ' error paths leave earlier.
                MyState = States.WaitingPleaseRemove

            ' The remove prompt is given here only when the tray sensor has data; without it
            ' WaitEmpty gives the prompt once the desensitizing sequence is done. More than two
            ' grid rows plays the "and the next" sound instead of "next".
            Case States.WaitingPleaseRemove
                'flash card here
                If IOmod.X7D_TraySensor <> IOmod.TraySensorStatus.DataNotAvailable Then
                    BackColor = MyBackColor
                    If dgv.RowCount > 2 Then
                        Language.Sound(Language.LangID, "069_andthenext")
                    Else
                        Language.Sound(Language.LangID, "019_next")
                    End If
                    DisplayError(Errors.Remove)

                End If
                MyState = States.WaitEmpty

            ' With sensor data this waits for the tray to report empty. Without it, it waits for
            ' frmDelcomX7.SequenceDone instead.
            Case States.WaitEmpty
                If IOmod.X7D_TraySensor <> IOmod.TraySensorStatus.DataNotAvailable Then
                    If (IOmod.X7D_TraySensor = IOmod.TraySensorStatus.NoItemPresent) Then
                        MyState = States.WaitingItem0
                    End If
                Else
                    If frmDelcomX7.SequenceDone Then

                        ' When two scans are required and frmNet.BarcodeDupe is not set, the
                        ' patron is told to hold the item longer, but only while the grid has
                        ' fewer than 4 rows.
                        If Opt.Desensitizer.RequireTwoBarcodeScans Then
                            'if the cd thickness test or the RequireTwoBarcodeScans setting resulting in all barcodes being Scanned
                            'twice, check that the barcode has been scanned twice.
                            If Not frmNet.BarcodeDupe Then
                                'following code displays error message and puts up card.
                                If dgv.RowCount < 4 Then
                                    DisplayError(Errors.Longer)
                                    Language.Sound("", "aoogahorn2")
                                    Language.Sound(Language.LangID, "039_longer")
                                    MyState = States.WaitingItem0
                                    frmNet.BarcodeDupe = False

                                    Exit Select

                                End If

                            End If
                        End If
                        frmNet.BarcodeDupe = False
                        BackColor = MyBackColor
                        If dgv.RowCount > 2 Then
                            Language.Sound(Language.LangID, "069_andthenext")
                        Else
                            Language.Sound(Language.LangID, "019_next")
                        End If
                        DisplayError(Errors.Remove)
                        MyState = States.WaitingItem0


                    End If
                End If

            ' Timers are paused around the modal dialog because ShowDialog keeps the message loop
            ' running, and tmrMain ticks would otherwise re-enter this state machine while it is
            ' open. OK moves to the override checkout; any other answer resets the barcode reader
            ' and waits for the next item.
            Case States.C10_WaitMultipleItemDialog
                TimersPauseForDialogue()
                Dim dr As DialogResult = frmMultiple.ShowDialog()
                TimersResumeAfterDialogue()

                If dr = System.Windows.Forms.DialogResult.OK Then
                    MyState = States.C11_Override
                Else
                    frmNet.BarcodeReset()
                    MyState = States.WaitingItem0
                End If

            ' Sends the override checkout for the item saved in frmOverride. OverrideFlag makes
            ' the reply skip the direction check.
            Case States.C11_Override
                'insert override item/barcode
                frmNet.BarcodeLaserLightOff()
                ResetActivityTimer()
                CurrentItemID = frmOverride.ItemID
                LastFoundItemID = CurrentItemID

                Language.Sound(Language.LangID, "053_wait")
                DisplayError(Errors.Wait)

                OverrideFlag = True
                RequestItemCheckoutOverride(CurrentItemID)
                MyState = States.WaitingSIPcheckout

            ' The fee dialog gets the item price from the last reply. OK accepts this item, Yes
            ' accepts this and later items, and any other answer sends a check-in (SIP2 09) to
            ' undo the checkout the ILS already made.
            Case States.C12_WaitFeeAcknowledgeDialog
                frmMediaFeeAccept.TheFee = Val(sip.item.item.currentitem.price)
                frmMediaFeeAccept.Start()

                TimersPauseForDialogue()
                Dim dr As DialogResult = frmMediaFeeAccept.ShowDialog()
                TimersResumeAfterDialogue()

                If dr = System.Windows.Forms.DialogResult.OK Then
                    MyState = States.ThicknessOkay
                    FeeAcknowledged = True

                ElseIf dr = System.Windows.Forms.DialogResult.Yes Then
                    MyState = States.ThicknessOkay
                    FeeAcknowledged = True
                    FeeAcknowledgedAll = True
                    ' DoEvents lets the form repaint after the dialog closes before the reminder
                    ' sound starts.
                    System.Windows.Forms.Application.DoEvents()
                    Language.Sound(Language.LangID, "066_remind_unlock")
                Else
                    RequestItemCheckIn(CurrentItemID)
                    NetElapsed = 0
                    MyState = States.WaitingSIPcheckin
                End If


            Case States.WaitingSIPcheckin
                'did it go okay?
                NetElapsed += tmrMain.Interval
                ' The reply, or a timeout logged as "Timed Out", returns the screen to waiting for
                ' an item.
                If NetElapsed > NetTimeLimit Then
                    NetElapsed = 0
                    frmDatabase.Responselog = "Timed Out"
                    frmDatabase.Logsip2(False)
                    MyState = States.WaitingItem0
                End If
                If Not frmNet.SIPreplyReady Then Exit Select
                frmNet.SIPreplyReady = False
                frmDatabase.Logsip2(False)
                MyState = States.WaitingItem0

            Case States.Inactive

        End Select


        nostack = False


        ' DisplayError sets ErrorFlag and resets ErrMsgTime; after more than 7000 ms of ticks the
        ' normal prompts return.
        If ErrorFlag Then
            ErrMsgTime += tmrMain.Interval

            If FlagDebugMode Then
                frmTestCard.lblState.Text = ErrMsgTime
            End If

            If ErrMsgTime > 7000 Then
                DisplayError(Errors.None)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows the fixed offline due-date text under the grid; Start hides it again.
    ''' </summary>
    Sub ShowOfflineDueDate()
        lblOfflineDueDate.Visible = True
        lblOfflineDueDate.Text = "*DVDs due=2/14, other items=2/28"
    End Sub

    ''' <summary>
    ''' Searches the grid row Tags, which hold item IDs, for an exact match; the fees row has the
    ''' Tag "BV".
    ''' </summary>
    Function InTheList(ByVal id As String) As Boolean
        For i = 0 To dgv.RowCount - 1
            If dgv.Rows(i).Tag.ToString = id Then Return True

        Next
        Return False

    End Function

    ''' <summary>
    ''' For another form to call on return: resets the inactivity and done-reminder counts and the
    ''' barcode duplicate timer, then re-enables the timers that TimersPauseForDialogue stopped.
    ''' </summary>
    Public Sub ResumeFromDialog()

        ResetActivityTimer()
        DoneReminderTimeElapsed = 0
        frmNet.BarcodeDupTimerReset()
        TimersResumeAfterDialogue()

    End Sub

    ''' <summary>
    ''' Writes the message for an error into lblPrompt and lblInfo and starts the 7000 ms display
    ''' period checked in tmrMain's tick. Errors.None instead clears the flag and restores the
    ''' normal prompts; note that DisplayPrompts can play the first-item sound if no item has been
    ''' prompted yet.
    ''' </summary>
    Private Sub DisplayError(ByVal et As Errors)
        Select Case et
            Case Errors.None
                ErrorFlag = False
                DisplayPrompts()
                Exit Sub

            Case Errors.UpsideDown
                lblPrompt.Text = "* " & Language.Mess(4) & ": " & Language.Mess(48) & " *"
                lblInfo.ForeColor = Color.Magenta
                lblInfo.Text = Language.Mess(43)

            Case Errors.Detuning
                lblPrompt.Text = "Place security label in book."
                lblInfo.ForeColor = Color.Magenta
                lblInfo.Text = Language.Mess(58)

            Case Errors.InvalidItem
                'Not Library Item
                lblPrompt.Text = "* " & Language.Mess(4) & ": " & Language.Mess(24) & " *"
                lblInfo.ForeColor = Color.Magenta
                lblInfo.Text = Language.Mess(25)


            ' The prompt shows the ILS's AF screen message, so its wording comes from the ILS
            ' reply.
            Case Errors.InvalidClass
                ' "This item cannot checked out on Library card, return to Testcode"
                lblPrompt.Text = "* " & Language.Mess(4) & ": " & GetResponse("AF") & " *"
                lblInfo.ForeColor = Color.Magenta
                lblInfo.Text = Language.Mess(26)

            Case Errors.Wait
                lblPrompt.Text = "* " & Language.Mess(44) & " *"
                lblInfo.ForeColor = Color.Magenta
                lblInfo.Text = Language.Mess(53)

            ' Remove changes only the info line and leaves the prompt text as it was.
            Case Errors.Remove
                lblInfo.ForeColor = Color.Magenta
                lblInfo.Text = Language.Mess(54)

            Case Errors.Network
                'Network Unavailable
                lblPrompt.Text = "* " & Language.Mess(4) & " *"
                lblInfo.ForeColor = Color.Magenta
                lblInfo.Text = Language.Mess(10)

            Case Errors.GotoDesk
                lblPrompt.Text = "* " & Language.Mess(4) & " *"
                lblInfo.ForeColor = Color.Magenta
                lblInfo.Text = Language.Mess(56)

            Case Errors.Longer
                'Please hold item longer when scanning it
                lblPrompt.Text = "* " & Language.Mess(4) & " *"
                lblInfo.ForeColor = Color.Magenta
                lblInfo.Text = Language.Mess(39)

            Case Errors.Password
                'Incorrect Password'
                lblPrompt.Text = "* Incorrect Password *"
                lblInfo.ForeColor = Color.Magenta
                lblInfo.Text = "Try again or see administrator."

            Case Errors.UPCbarcode
                lblPrompt.Text = "* Not Library Barcode *"
                lblInfo.ForeColor = Color.Magenta
                lblInfo.Text = Language.Mess(71)


        End Select

        ' Refreshing repaints the labels at once, because the tick may call slow sound or network
        ' code before the next paint.
        lblPrompt.Refresh()
        lblInfo.Refresh()
        ErrMsgTime = 0
        ErrorFlag = True

    End Sub

    ''' <summary>
    ''' Builds a SIP2 checkout message (code 11): two flag characters, a transaction date and a due
    ''' date 7 days ahead from frmNet.SipFixDate. After them come AO institution, AA patron, AB item
    ''' and AC terminal password fields, each ending with the delimiter, plus AD with the patron PIN
    ''' when a password is required. frmDatabase is primed so the reply can be logged.
    ''' </summary>
    Sub RequestItemCheckout(ByVal ItemID As String)

        frmDatabase.ItemID = ItemID
        frmDatabase.PatronID = AA
        frmDatabase.TransType = "CheckOut"
        ResetActivityTimer()

        ' Test IDs starting with "99" are copied to Fake when there is no ILS or demo items are
        ' on; the two hard-coded IDs and every item without an ILS are copied as well.
        If Mid(ItemID, 1, 2) = "99" And (Opt.Options.ILS = Opt.Options.ILStypes.None Or Opt.Barcode.DemoItems) Then
            Fake = ItemID
        End If


        If ItemID.Contains("31724011081104") Or ItemID.Contains("31724011818711") Then Fake = ItemID

        If Opt.Options.ILS = Opt.Options.ILStypes.None Then Fake = ItemID

        Dim str As String
        str = "11"
        str += "Y" ' no block patron
        str += "N" ' summary - not used
        str = str + frmNet.SipFixDate(Now)
        str = str + frmNet.SipFixDate(Now.AddDays(7))
        str += "AO" & AO & delimiter
        str += "AA" & AA & delimiter
        str += "AB" & ItemID & delimiter
        str += "AC" & AC & delimiter
        If Opt.Patron.Options.PasswordRequired Then
            str += "AD" & Patron.PIN & delimiter
        End If

        Select Case Opt.Options.ILS
            Case Opt.Options.ILStypes.Insignia

            Case Opt.Options.ILStypes.Koha
            Case Opt.Options.ILStypes.Inlex
            Case Opt.Options.ILStypes.CarlX
            Case Opt.Options.ILStypes.Workflows
            Case Opt.Options.ILStypes.ClarityERP
            Case Opt.Options.ILStypes.None
            Case Opt.Options.ILStypes.Polaris
            Case Opt.Options.ILStypes.SirsiHorizon
        End Select

        'send it

        frmNet.SIPsend(str, False)
    End Sub

    ''' <summary>
    ''' Builds a SIP2 renewal (code 29) with the same fields as RequestItemCheckout; the reply is
    ''' handled in WaitingSIPcheckout like a checkout.
    ''' </summary>
    Sub RequestItemRenewal(ByVal ItemID As String)
        'send sip2 request
        frmDatabase.ItemID = ItemID
        frmDatabase.PatronID = AA
        frmDatabase.TransType = "CheckOut"
        ResetActivityTimer()

        If Mid(ItemID, 1, 2) = "99" And (Opt.Options.ILS = Opt.Options.ILStypes.None Or Opt.Barcode.DemoItems) Then
            Fake = ItemID
        End If


        If ItemID.Contains("31724011081104") Or ItemID.Contains("31724011818711") Then Fake = ItemID

        If Opt.Options.ILS = Opt.Options.ILStypes.None Then Fake = ItemID

        'use the requested item,patron,number id of library to request an item
        Dim str As String
        str = "29"
        str += "Y" ' no block patron
        str += "N" ' summary - not used
        str = str + frmNet.SipFixDate(Now)
        str = str + frmNet.SipFixDate(Now.AddDays(7))
        str += "AO" & AO & delimiter
        str += "AA" & AA & delimiter
        str += "AB" & ItemID & delimiter
        str += "AC" & AC & delimiter
        If Opt.Patron.Options.PasswordRequired Then
            str += "AD" & Patron.PIN & delimiter
        End If

        Select Case Opt.Options.ILS
            Case Opt.Options.ILStypes.Insignia

            Case Opt.Options.ILStypes.Koha
            Case Opt.Options.ILStypes.Inlex
            Case Opt.Options.ILStypes.CarlX
            Case Opt.Options.ILStypes.Workflows
            Case Opt.Options.ILStypes.ClarityERP
            Case Opt.Options.ILStypes.None
            Case Opt.Options.ILStypes.Polaris
            Case Opt.Options.ILStypes.SirsiHorizon
        End Select

        'send it

        frmNet.SIPsend(str, False)

    End Sub

    ''' <summary>
    ''' Builds a SIP2 check-in (code 09) with the transaction date used for both date fields and no
    ''' patron field; it is used to undo a checkout whose fee was declined.
    ''' </summary>
    Sub RequestItemCheckIn(ByVal bar As String)
        'send sip2 request
        frmDatabase.TransType = "CheckIn"
        ResetActivityTimer()

        If Mid(bar, 1, 2) = "99" And (Opt.Options.ILS = Opt.Options.ILStypes.None Or Opt.Barcode.DemoItems) Then
            Fake = bar
        End If

        Dim str As String
        str = "09"
        str = str + "Y"
        str = str + frmNet.SipFixDate(Now)
        str = str + frmNet.SipFixDate(Now)
        str = str + "AO" & AO & delimiter
        str = str + "AB" & bar & delimiter
        str = str + "AC" & AC & delimiter
        If Opt.Patron.Options.PasswordRequired Then
            str = str + "AD" & Patron.PIN & delimiter
        End If

        frmNet.SIPsend(str, False)

    End Sub

    ''' <summary>
    ''' Builds the override checkout, which differs from RequestItemCheckout by its second flag and
    ''' a computed due date. Today plus 15 days minus one second gives 23:59:59 fourteen days after
    ''' today.
    ''' </summary>
    Sub RequestItemCheckoutOverride(ByVal ItemID As String)

        frmDatabase.ItemID = ItemID
        frmDatabase.PatronID = AA
        frmDatabase.TransType = "CheckOut"
        ResetActivityTimer()

        If Mid(ItemID, 1, 2) = "99" And (Opt.Options.ILS = Opt.Options.ILStypes.None Or Opt.Barcode.DemoItems) Then
            Fake = ItemID
        End If


        Dim str As String
        str = "11"
        str += "Y" ' no block patron
        str += "Y" ' summary
        str = str + frmNet.SipFixDate(Now)
        Dim due_date As DateTime
        due_date = Today.AddDays(15).AddSeconds(-1)

        ' For one library the due date is 23:59:59 twenty-eight days out, unless the last reply's
        ' AQ or CR field contains "NEW" or "DVD" in any letter case, which brings it back to the
        ' fourteen-day value.
        If Master.Library = Master.Libraries.Telvavia Then
            due_date = Today.AddDays(29).AddSeconds(-1)

            Dim dvd As Boolean = False
            If sip.item.item.currentitem.AQ.ToUpper.Contains("NEW") Then
                dvd = True
            End If

            If sip.item.item.currentitem.AQ.ToUpper.Contains("DVD") Then
                dvd = True
            End If

            If sip.item.item.currentitem.CR.ToUpper.Contains("NEW") Then
                dvd = True
            End If

            If sip.item.item.currentitem.CR.ToUpper.Contains("DVD") Then
                dvd = True
            End If

            If dvd Then
                due_date = Today.AddDays(15).AddSeconds(-1)
            End If

        End If

        str = str + frmNet.SipFixDate(due_date)
        str += "AO" & AO & delimiter
        str += "AA" & AA & delimiter
        str += "AB" & ItemID & delimiter
        str += "AC" & AC & delimiter
        If Opt.Patron.Options.PasswordRequired Then
            str += "AD" & Patron.PIN & delimiter
        End If

        'send it

        frmNet.SIPsend(str, False)
    End Sub

    ''' <summary>
    ''' Adds a grid row for a new item ID, or updates and shows the row that already has it. New
    ''' items are also added to the receipt arrays. The method picks the desensitizing side or
    ''' sides, writes the row cells and recalculates the amount due. An existing row supplies its
    ''' own title, due date, price and type label, so callers can pass empty strings for those.
    ''' </summary>
    Sub ListViewTitle(ByVal Title As String,
                      ByVal ItemID As String,
                      ByVal MediaType As String,
                      ByVal PatronID As String,
                      ByVal DateDue As String,
                      ByVal Price As String,
                      ByVal desense As Boolean,
                      Optional ByVal makevisible As Boolean = True)

        Dim v As Integer = -1
        Dim e As DataGridViewRow
        Dim oldmediatype As String
        ' Titles starting with "UNCATALOGED" in any letter case are shown as a quick-circulation
        ' item due 28 days from today.
        If Mid(Title, 1, 11).ToUpper = "UNCATALOGED" Then
            DateDue = Format(Now.Date.AddDays(28), "MMM dd, yyyy")
            Title = "Quick Circ Item (Due in 28 days)"
        End If

        oldmediatype = ""
        ' The two hard-coded IDs get fixed titles, type labels and the due date text "When
        ' Finished", and never match an existing row, so each scan appends a new row.
        If ItemID.Contains("31724011081104") Then
            DateDue = "When Finished"
            Title = "Courtesy Paperback"
            oldmediatype = "CPBK"

        ElseIf ItemID.Contains("31724011818711") Then
            DateDue = "When Finished"
            Title = "Teen Courtesy Collection"
            oldmediatype = "TCC"
        Else

            For i = 0 To dgv.RowCount - 1
                If dgv.Rows(i).Tag.ToString = ItemID Then
                    v = i
                    e = dgv.Rows(i)
                    oldmediatype = dgv.Rows(i).Cells("dMediaType").Value
                    Title = dgv.Rows(i).Cells("dTitle").Value
                    DateDue = dgv.Rows(i).Cells("dDateDue").Value
                    Price = dgv.Rows(i).Cells("dPrice").Value
                    Exit For

                End If
            Next
        End If

        ' New rows get a type label: the ILS itype when media fees are on, otherwise a language
        ' message for media types 0 to 10 or fixed text for 20 and 21. Other values leave the
        ' label empty, and Val turns text such as "006" into 6.
        If v < 0 Then
            If Opt.MediaFees.Enabled Then
                oldmediatype = sip.item.item.currentitem.itype

            Else
                Select Case Val(MediaType)
                    Case 0
                        oldmediatype = Language.Mess(27)
                    Case 1
                        oldmediatype = Language.Mess(28)
                    Case 2
                        oldmediatype = Language.Mess(29)
                    Case 3
                        oldmediatype = Language.Mess(30)
                    Case 4
                        oldmediatype = Language.Mess(31)
                    Case 5
                        oldmediatype = Language.Mess(32)
                    Case 6
                        oldmediatype = Language.Mess(33)
                    Case 7
                        oldmediatype = Language.Mess(34)
                    Case 8
                        oldmediatype = Language.Mess(35)
                    Case 9
                        oldmediatype = Language.Mess(36)
                    Case 10
                        oldmediatype = Language.Mess(37)
                    Case 20
                        oldmediatype = "Courtesy Paperback"
                    Case 21
                        oldmediatype = "Teen Courtesy Collection"

                End Select
            End If 'end of UseSip2Mediatypes

        End If
        If ItemID = "BV" Then
            oldmediatype = "Fee"
        End If 'end of FeeAcknowledgement

        ' Lets these two IDs be scanned again without frmNet treating the read as a duplicate.
        If ItemID.Contains("31724011081104") Or ItemID.Contains("31724011818711") Then frmNet.BarcodeAllowDupe(5)

        Dim RowAdded As Boolean = False

        ' v < 0 means no row has this ItemID, so a row is appended and RowAdded is set True.
        If v < 0 Then
            ' Receipt arrays are filled at ReceiptItemCount before it is incremented, so they stay
            ' in step with new rows only; updates to existing rows add nothing to the receipt.
            ReceiptPatronID = PatronID
            ReceiptItemTitle(ReceiptItemCount) = Title
            ReceiptItemType(ReceiptItemCount) = oldmediatype
            ReceiptDueDate(ReceiptItemCount) = DateDue
            ReceiptItemID(ReceiptItemCount) = ItemID
            ReceiptItemCount += 1

            ' For one library every new item except the existing-fines row shows the detuning
            ' message, plays its video and prints a due-date label.
            If Master.Library = Master.Libraries.Valmebex Then
                If Not Title.ToUpper.StartsWith("EXISTING FINES") Then
                    DisplayError(Errors.Detuning)
                    Player.URL = MediaFolder + "vid_detuninglabel.wmv"
                    Player.Ctlcontrols.play()
                    PrintLabel.PrintDueLabel(Title, DateDue)
                    Language.Sound(Language.LangID, "070_sticker")
                End If
            End If
            ' Appending at RowCount puts the new row last; e then always points at the row being
            ' written.
            v = dgv.RowCount

            dgv.Rows.Insert(v, 1)


            RowAdded = True
        End If
        e = dgv.Rows(v)
        'All updating is done to existing lines (including the CD line because the checkout line is never added!)

        If RowAdded And Not makevisible Then
            e.Visible = False

        Else
            e.Visible = True
        End If

        ' mb records which desensitizing call was made; it is logged only for two ComputerID
        ' values.
        Dim mb As String
        mb = "None"
        ' One library always pulses the side, and any rescanned row gets the side desensitizer.
        ' Only new rows reach the media-type rules below.
        If Master.Library = Master.Libraries.DordaVan Then
            IOmod.DesensitizeSide()
            mb = "Pulse"

        ElseIf Not RowAdded Then
            IOmod.DesensitizeSide()
            mb = "Side"

        Else 'row added
            ' Format markers in the title override the media type passed in; for example a title
            ' containing "(DVD)" is treated as type 6.
            If InStr(Title, "(CD)") <> 0 Then
                MediaType = "006"
            End If
            If InStr(Title, "(DVD)") <> 0 Then
                MediaType = "006"
            End If
            If InStr(Title, "(VHS)") <> 0 Then
                MediaType = "005"
            End If
            If InStr(Title, "(cassette)") <> 0 Then
                MediaType = "004"

            End If


            'ItemID is not fees (BV)
            If ItemID <> "BV" Then
                If Opt.MediaFees.Enabled Then
                    'do media fee stuff here.
                    If InStr(oldmediatype, "CD") <> 0 Or InStr(oldmediatype, "DVD") <> 0 Then
                        IOmod.DesensitizeBoth()
                        mb = "Both"

                    Else
                        Select Case Val(MediaType)
                            Case 4, 5

                            Case Else
                                IOmod.DesensitizeBoth()
                                mb = "Both"
                        End Select
                    End If
                Else

                    ' Without media fees the media type and the ComputerID or library choose the
                    ' call; media type 0 can run more than one rule, and the last one sets mb.
                    ' Type 1 gets the side, 4 and 5 only get both on two ComputerID values, 6 gets
                    ' the bottom for one library and both elsewhere, and unlisted types get both.
                    Select Case Val(MediaType)
                        Case 0
                            If ComputerID.ToUpper = "70LWML1" Then
                                IOmod.DesensitizeSide()
                            End If

                            If ComputerID.ToUpper = "70LXML1" Then
                                IOmod.DesensitizeBoth()
                                mb = "Both"
                            End If

                            If ComputerID.ToUpper = "H0K3DK1" Then
                                IOmod.DesensitizeBoth()
                                mb = "Both"
                            End If
                            If (Master.Library = Master.Libraries.LorraVel) Then
                                IOmod.DesensitizeBoth()
                                mb = "Both"

                            End If
                            If Master.Library = Master.Libraries.Braridex Then
                                IOmod.DesensitizeBoth()
                                mb = "Both"
                            End If

                            If Master.Library = Master.Libraries.TELMERIO Then
                                IOmod.DesensitizeBoth()
                                mb = "Both"
                            End If
                            If Master.Library = Master.Libraries.Selvonia Then
                                IOmod.DesensitizeSide()
                                mb = "Side"
                            End If

                        Case 1
                            IOmod.DesensitizeSide()
                            mb = "Side"


                        Case 4, 5
                            If ComputerID.ToUpper = "70LXML1" Then
                                IOmod.DesensitizeBoth()
                                mb = "Both"
                            End If

                            If ComputerID.ToUpper = "H0K3DK1" Then
                                IOmod.DesensitizeBoth()
                                mb = "Both"
                            End If
                        Case 6
                            If Master.Library = Master.Libraries.Selvonia Then
                                IOmod.DesensitizeBottom()
                                mb = "Bottom"
                            Else
                                IOmod.DesensitizeBoth()
                                mb = "Both"
                            End If
                        Case Else
                            IOmod.DesensitizeBoth()
                            mb = "Both"

                    End Select
                End If 'end of useSip2MediaTypes

            End If 'end of FeeAcknowledgement
        End If

        If ComputerID.ToUpper = "70LXML1" Or ComputerID.ToUpper = "H0K3DK1" Then
            frmDatabase.MediaType = MediaType
            frmDatabase.Balance = mb
            frmDatabase.Logsip2(False)
        End If

        e.Cells("dMediaType").Value = oldmediatype
        e.Tag = ItemID
        e.Cells("dTitle").Value = Title
        dgv.Refresh()
        Dim dt As Date
        Dim dd As String = DateDue
        dt = Today
        ' Parseable due dates are shown as, for example, "Mar 05, 2024"; text such as "When
        ' Finished" or "Unavailable*" stays as it is.
        If Date.TryParse(DateDue, dt) Then
            dd = Format(dt, "MMM dd, yyyy")
        End If


        e.Cells("dDateDue").Value = dd
        e.Cells("dPrice").Value = Price
        dgv.CurrentCell = e.Cells(0)
        ' The group title counts every grid row, the fees row included, while DisplayPrompts uses
        ' ReceiptItemCount.
        grpCheckOut.Text = Language.Mess(21) + " " + dgv.RowCount.ToString
        DisplayAmtDue()

        ' At this library, the first DVD itype plays the unlock reminder. CaseOpenerNeeded
        ' limits it to once per patron.
        If sip.item.item.currentitem.itype.ToUpper = "DVD" And Master.Library = Master.Libraries.RenlaRa AndAlso Not Patron.CaseOpenerNeeded Then
            Patron.CaseOpenerNeeded = True
            System.Windows.Forms.Application.DoEvents()
            Language.Sound(Language.LangID, "066_remind_unlock")
        End If

    End Sub

    ''' <summary>
    ''' Recomputes TotalPrice from the dPrice cells using Val, so empty or non-numeric cells count
    ''' as 0. It then sets the grid height, the amount display and the done-button text. For example
    ''' rows of "2.00" fees and "1.50" give 3.50, and with a fee amount of 2.00 the media fee is
    ''' 1.50, which marks the transaction as needing a case opened.
    ''' </summary>
    Sub DisplayAmtDue()
        TotalPrice = 0
        For i = 0 To dgv.RowCount - 1
            Dim dgr As DataGridViewRow = dgv.Rows(i)
            TotalPrice += Val(dgr.Cells("dPrice").Value)
        Next

        txtAmtDue.Text = Format(TotalPrice, "0.00")
        If TotalPrice = 0 Then
            grpCheckOut.Height = 352
            lblAmtDue.Visible = False
            txtAmtDue.Visible = False
        Else
            grpCheckOut.Height = 300
            lblAmtDue.Visible = True
            txtAmtDue.Visible = True
        End If

        ' With touch turned off the button text set by Start is left alone.
        If Not Opt.Options.TouchDisabled Then
            If TotalPrice <> 0 Then
                PaymentRequired = True
                btnDoneNew.TextBig = "Done"
                btnDoneNew.TextSmall = "Pay"
            Else
                PaymentRequired = False
                btnDoneNew.TextBig = "Done"
                btnDoneNew.TextSmall = ""

            End If
        End If

        TotalMediaFee = TotalPrice - modGlobals.Patron.FeeAmount
        If TotalMediaFee > 0 Then
            modGlobals.Transaction.OpenCase = True
        End If
    End Sub

    ''' <summary>
    ''' The timeout ends the session the same way as the Done button, including going to payment if
    ''' media fees are owed.
    ''' </summary>
    Sub ExitDueToTimeout()
        Done()
    End Sub

    ''' <summary>
    ''' Stops the timers and clears the grid before handing over to the card screen; whatever was
    ''' listed is no longer shown here.
    ''' </summary>
    Sub GotoFormCard()

        TimersStopForScreenExit()

        frmCard.Start()
        frmCard.Show()
        Me.Hide()
        frmCard.Show()
    End Sub

    ''' <summary>
    ''' ReloadItemList must run before TimersStopForScreenExit, because that call clears the grid
    ''' the list is built from. The payment screen receives the existing fee amount and the media
    ''' portion, TotalPrice minus that fee, as separate amounts.
    ''' </summary>
    Sub GotoPayment()
        ReloadItemList()
        TimersStopForScreenExit()
        Opt.Options.SaveForm(Me)

        FrmPayCash.Start(modGlobals.Patron.FeeAmount, TotalPrice - modGlobals.Patron.FeeAmount)
        FrmPayCash.flagCameFromCheckout = True
        FrmPayCash.Show()
        Me.Hide()
        FrmPayCash.Show()
    End Sub

    ''' <summary>
    ''' Only pauses the timers and keeps the grid, so the session can continue here after the
    ''' account screen returns through ResumeFromDialog.
    ''' </summary>
    Sub GotoMyAccount()
        TimersPauseForDialogue()
        Opt.Options.SaveForm(Me)
        frmFines.Start(True)
        frmFines.Show()
        Me.Hide()
        frmFines.Show()
    End Sub

    ''' <summary>
    ''' Rebuilds currentitemlist from the grid in two passes, so every item row comes first and the
    ''' first "BV" fees row is added last. A fees title containing "$" is cut to just before the
    ''' space in front of it; "Existing Fines/Fees Amount $ 12.50" has "$" at 28, so the first 26
    ''' characters "Existing Fines/Fees Amount" are kept.
    ''' </summary>
    Sub ReloadItemList()
        sip.item.item.currentitemlist.Clear()
        For i = 0 To dgv.RowCount - 1
            Dim e As DataGridViewRow = dgv.Rows(i)
            Dim sp As New sip.item.item.Sip2item
            sp.id = e.Tag
            If sp.id.ToUpper = "BV" Then Continue For
            sp.title = e.Cells("dTitle").Value
            sp.duedate = e.Cells("dDateDue").Value
            sp.price = e.Cells("dPrice").Value
            sip.item.item.currentitemlist.Add(sp)
        Next


        For i = 0 To dgv.RowCount - 1
            Dim e As DataGridViewRow = dgv.Rows(i)
            Dim sp As New sip.item.item.Sip2item
            sp.id = e.Tag
            If sp.id.ToUpper <> "BV" Then Continue For
            sp.title = e.Cells("dTitle").Value
            If sp.title.Contains("$") Then
                sp.title = Mid(sp.title, 1, InStr(sp.title, "$") - 2)
            End If

            sp.duedate = e.Cells("dDateDue").Value
            sp.price = e.Cells("dPrice").Value
            sip.item.item.currentitemlist.Add(sp)
            Exit For
        Next


    End Sub

    ''' <summary>
    ''' Goes to the case opener only when it is set to run after payment and the grid has rows;
    ''' otherwise it goes to the card screen.
    ''' </summary>
    Sub GotoCaseOpener()
        If Not Opt.CaseOpener.AfterPayment Then
            GotoFormCard()
            Exit Sub
        End If

        If dgv.RowCount = 0 Then
            GotoFormCard()
            Exit Sub
        End If

        TimersStopForScreenExit()
        frmCaseOpener.Start()
        frmCaseOpener.Show()
        Me.Hide()
        frmCaseOpener.Show()


    End Sub

    Sub GotoFormReceipt()
        TimersStopForScreenExit()
        frmPrintReceipt.Start()
        frmPrintReceipt.Show()
        Me.Hide()
        frmPrintReceipt.Show()
    End Sub


    ''' <summary>
    ''' Collects keyboard or scanner-wedge input into Entry, which TmrBlink_Tick echoes. Return
    ''' hands the buffer to frmNet.InsertBarcode, so it arrives in WaitingItem2 like a scan, and
    ''' lets a pending Done go ahead at once. Backspace drops one character and Escape ends the
    ''' application through End.
    ''' </summary>
    Private Sub FrmCheckOut_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Focus goes to btnSend, which FrmItems_Load places just past the form's right edge, so
        ' key presses stay on this form and do not reach visible controls.
        btnSend.Focus()
        Select Case Asc(e.KeyChar)
            Case 13
                ' Return
                If Entry <> "" Then
                    frmNet.InsertBarcode(Entry)
                    DoneDisable = 0
                    Entry = ""
                End If
            Case 8 'backspace
                If Len(Entry) > 0 Then
                    Entry = Mid(Entry, 1, Len(Entry) - 1)
                End If
            Case 27
                End
            Case Else
                ' Each printable key adds 3 to DoneDisable, delaying a pending Done while the
                ' patron is still typing.
                Dim k As String = Chr(Asc(e.KeyChar))
                'If any escapes flag hardware keys
                k = frmNet.RemoveNonPrintable(k)
                DoneDisable += 3
                Entry += k

        End Select
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Prepares a new checkout session: clears the buffer, grid, fee flags and override state, sets
    ''' up the buttons and columns for touch and media-fee options, and starts the timers through
    ''' TimersInitialize. It then shows the form.
    ''' </summary>
    Public Sub Start()
        Entry = ""
        DonePressed_Flag = False
        DoneDisable = 0

        lblOfflineDueDate.Visible = False
        frmNet.BarcodeKeepLightOn = True


        CasesToUnlock = False
        dgv.Rows.Clear()
        CurrentScreen = Screens.frmCheckout

        If Opt.CaseOpener.DuringCheckOut Then
            CaseSecurity.Enabled = False
        End If

        BtnMyAccount1.Visible = Opt.Patron.Options.MyAcctButton
        TimersInitialize()
        If Opt.Options.TouchDisabled Then
            lblDone.Text = "Press ENTER when done"
            btnDoneNew.TextSmall = "Press ENTER"
            btnDoneNew.TextBig = "Done?"
            btnSound.Visible = False
        Else
            lblDone.Text = "Touch here to Exit -->"
            btnDoneNew.TextSmall = ""
            btnDoneNew.TextBig = Language.Mess(49)
            btnSound.Visible = True
        End If


        If Opt.Options.HideVolumeControlCheckout Then
            btnSound.Hide()
        Else
            btnSound.Show()
        End If

        TotalPrice = 0
        Transaction.Clear()
        FeeAcknowledged = False
        FeeAcknowledgedAll = False
        DisplayAmtDue()
        ' With media fees on the price column is shown; otherwise it is hidden and the title
        ' widened to fill its space.
        If Opt.MediaFees.Enabled Then
            dgv.Columns("dTitle").Width = 435
            dgv.Columns("dPrice").Width = 101
        Else
            dgv.Columns("dPrice").Visible = False
            dgv.Columns("dTitle").Width = 534
        End If


        FirstItem = True
        ReceiptItemCount = 0
        sip.item.item.currentitemlist.Clear()
        ' Existing fines become a grid row with the ID "BV" and the fee as its price, so they
        ' count towards TotalPrice. When the price column is hidden, the amount is also written
        ' into the title.
        If Patron.FeeAmount <> 0 Then
            If Not dgv.Columns("dPrice").Visible Then
                ListViewTitle("Existing Fines/Fees Amount $ " + Format(Patron.FeeAmount, "0.00"), "BV", "", Patron.ID, "", Format(Patron.FeeAmount, "0.00"), False)
            Else
                ListViewTitle("Existing Fines/Fees Amount", "BV", "", Patron.ID, "", Format(Patron.FeeAmount, "0.00"), False)
            End If
        End If

        frmOverride.ItemID = ""
        OverrideFlag = False
        ResetActivityTimer()
        DoneReminderTimeElapsed = 0
        cmdItemEntry.Visible = Opt.Patron.Options.CanEnterItem


        DisplayPrompts()
        Player.Ctlcontrols.play()
        ' The fees row above raised ReceiptItemCount to 1; resetting it keeps the fees row off the
        ' receipt count and lets the first real item overwrite receipt slot 0.
        ReceiptItemCount = 0

        Dim donestring As String
        Dim cardstring As String

        donestring = "Done"
        donestring = Language.Mess(49)
        If donestring = "" Then donestring = "Done"
        btnDoneNew.TextBig = donestring

        cardstring = Language.Mess(70)
        If cardstring = "" Then cardstring = "View My Account"
        BtnMyAccount1.TextBig = cardstring

        If Master.Library = Master.Libraries.PeldaRa Then
            MyBackColor = ConvertToRbg("#A80000")
            BackColor = MyBackColor
        End If

        If Master.Library = Master.Libraries.Ixrarex Then
            MyBackColor = ConvertToRbg("#22582e")
            BackColor = MyBackColor
        End If

        Show()

        Focus()
    End Sub

    ''' <summary>
    ''' Turns "#RRGGBB" into a Color by reading each pair of hex digits with Val; for example
    ''' "#FF8000" gives red 255, green 128 and blue 0.
    ''' </summary>
    Function ConvertToRbg(ByVal HexColor As String) As Color
        HexColor = Replace(HexColor, "#", "")
        Dim r As String = Val("&H" & Mid(HexColor, 1, 2))
        Dim g As String = Val("&H" & Mid(HexColor, 3, 2))
        Dim B As String = Val("&H" & Mid(HexColor, 5, 2))
        Return System.Drawing.Color.FromArgb(r, g, B)
    End Function

    ''' <summary>
    ''' Restores the normal headers, greeting and instruction text in white. The first call after
    ''' Start plays the first-item prompt and clears FirstItem, so later calls show the next-item
    ''' text.
    ''' </summary>
    Private Sub DisplayPrompts()
        dMediaType.HeaderText = Language.Mess(22)
        dTitle.HeaderText = Language.Mess(23)

        'OPTION 1
        If ReceiptItemCount = 0 Then
            grpCheckOut.Text = Language.Mess(21)
        Else
            grpCheckOut.Text = Language.Mess(21) + " " + ReceiptItemCount.ToString
        End If

        If Not Opt.Options.TouchDisabled Then
            lblDone.Text = Language.Mess(20) + " -->"
        End If

        lblPrompt.Text = Language.Mess(1) + " " + Fixname(PatronName)
        ReceiptPatronName = Fixname(PatronName)

        lblPrompt.ForeColor = Color.White
        If FirstItem Then
            lblInfo.Text = Language.Mess(18)
            Language.Sound(Language.LangID, "018_first")
            FirstItem = False
        Else
            lblInfo.Text = Language.Mess(19)
        End If
        lblInfo.ForeColor = Color.White

    End Sub


    ''' <summary>
    ''' Turns "Last, First" into "First Last" by splitting at the first comma and trimming the rest;
    ''' a name without a comma is used as it is. The ShowName option can then empty the name or keep
    ''' only its first word, so "Last, First" with FirstNameOnly gives "First".
    ''' </summary>
    Function Fixname(ByVal fullname As String) As String
        Dim first As String = ""
        Dim last As String = ""

        Dim i As Integer = InStr(fullname, ",")

        If i = 0 Then
            last = fullname
        Else
            first = Mid(fullname, 1, i - 1)
            last = Trim(Mid(fullname, i + 1)) + " " + first
        End If

        'Depends on preference set in options file
        Select Case Opt.Patron.Options.ShowName
            Case Opt.Patron.Options.ShowNames.None
                last = ""
            Case Opt.Patron.Options.ShowNames.FirstNameOnly
                last = Firstword(last)
        End Select
        Return last
    End Function

    ''' <summary>
    ''' Returns the characters before the first space, or the whole text when it has none; empty
    ''' text gives an empty string.
    ''' </summary>
    Function Firstword(ByVal text As String) As String
        Dim out As String = ""
        Dim l As Integer = Len(text)
        For i = 1 To l
            Dim letter As String = Mid(text, i, 1)
            If letter = " " Then Exit For
            out = out + letter
        Next
        Return out
    End Function
    ''' <summary>
    ''' Loads the muted scan-items video and, in full-screen mode, hides the cursor unless the
    ''' options say to show it. btnSend is then moved just past the form's right edge, where it can
    ''' hold focus without being seen.
    ''' </summary>
    Private Sub FrmItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strVideo As String = ""

        strVideo = modGlobals.MediaFolder + "ScanItems.wmv"
        Player.URL = strVideo
        Player.settings.mute = True
        'hide cursor
        If FlagFullScreen Then
            If Not Opt.Options.DisplayMouse Then Cursor.Hide()
            modGlobals.FullScreen(Me)
        End If

        btnSend.Left = Me.Width + 5
    End Sub

    ''' <summary>
    ''' Clicking the video keeps it from going full screen.
    ''' </summary>
    Private Sub Player_ClickEvent(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_ClickEvent) Handles Player.ClickEvent
        Player.fullScreen = False
    End Sub

    ''' <summary>
    ''' Marks the video for a restart when it ends or stops; other play states change nothing.
    ''' </summary>
    Private Sub Player_PlayStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles Player.PlayStateChange
        Select Case e.newState
            Case WMPLib.WMPPlayState.wmppsPaused
            Case WMPLib.WMPPlayState.wmppsPlaying
            Case WMPLib.WMPPlayState.wmppsMediaEnded
                VideoPlayAgain = True
            Case WMPLib.WMPPlayState.wmppsStopped
                VideoPlayAgain = True
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Polls the same play states as the event handler, so VideoPlayAgain can also be set from the
    ''' repeat timer.
    ''' </summary>
    Sub PlayerStateCheck()
        Select Case Player.playState
            Case WMPLib.WMPPlayState.wmppsPaused
            Case WMPLib.WMPPlayState.wmppsPlaying
            Case WMPLib.WMPPlayState.wmppsMediaEnded
                VideoPlayAgain = True
            Case WMPLib.WMPPlayState.wmppsStopped
                VideoPlayAgain = True
            Case Else
        End Select
    End Sub


    Private Sub BtnPlayPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Select Case Player.playState
            Case WMPLib.WMPPlayState.wmppsPlaying
                Player.Ctlcontrols.pause()

            Case WMPLib.WMPPlayState.wmppsPaused
                Player.Ctlcontrols.play()
            Case WMPLib.WMPPlayState.wmppsStopped

                Player.Ctlcontrols.play()
        End Select
    End Sub

    ''' <summary>
    ''' While the screen is active and continuous play is on, a finished or stopped video is
    ''' reloaded muted and played again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrVideoRepeat.Tick
        If MyState = States.Inactive Then Exit Sub
        PlayerStateCheck()
        If VideoPlayContinuous Then
            If VideoPlayAgain Then
                VideoPlayAgain = False

                Player.URL = MediaFolder + "ScanItems.wmv"
                Player.settings.mute = True
                Player.Ctlcontrols.play()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Submits the typed buffer through frmNet.InsertBarcode, like Return in the key handler, and
    ''' lets a pending Done go ahead at once.
    ''' </summary>
    Private Sub BtnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        'Some hospitals cannot buy USB keyboards.  This is for them to type in the barcode from the virtual keyboard
        If Entry = "" Then Exit Sub
        frmNet.InsertBarcode(Entry)
        DoneDisable = 0
        Entry = ""
    End Sub

    Private Sub FullScreen()
        Me.WindowState = FormWindowState.Maximized
        Me.ControlBox = False
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

    End Sub

    ''' <summary>
    ''' Builds a SIP2 item-information request (code 17) with the transaction date and the AO, AB,
    ''' AC and optional AD fields; the reply is handled in WaitingSIPItemProperties.
    ''' </summary>
    Sub RequestItemInfo(ByVal itemid As String)
        'send sip2 request
        frmDatabase.TransType = "ItemInfo"

        If Mid(itemid, 1, 2) = "99" And (Opt.Options.ILS = Opt.Options.ILStypes.None Or Opt.Barcode.DemoItems) Then
            Fake = itemid
            TestCode = True
        Else
            TestCode = False
        End If
        ResetActivityTimer()

        Dim str As String
        str = "17"
        str = str + frmNet.SipFixDate(Now)
        str += "AO" & AO & delimiter
        str += "AB" & itemid & delimiter
        str += "AC" & AC & delimiter
        If Opt.Patron.Options.PasswordRequired Then
            str += "AD" & Patron.PIN & delimiter
        End If


        'send it
        'reply from SIP is placed in global SsipReply
        frmNet.SIPsend(str, False)

    End Sub

    Private Sub BtnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Try to unlock cases
        'Pick another direction
        If ReceiptItemCount > 0 Then
            Select Case Opt.Options.ReceiptOption
                Case Opt.Options.ReceiptOptions.Yes
                    Language.Sound(Language.LangID, "050_take")
                    PrintFeePaidReceipt.PrintReceipt()
                    GotoCaseOpener()
                Case Opt.Options.ReceiptOptions.No
                    GotoCaseOpener()
                Case Opt.Options.ReceiptOptions.UserDecides
                    GotoFormReceipt()

            End Select
        Else
            GotoFormCard()
        End If

    End Sub

    Private Sub FrmItems_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        NormalTextColor = Color.White
    End Sub

    ''' <summary>
    ''' Opens the volume control at the sound button's position on the screen; focus goes back to
    ''' the hidden btnSend first.
    ''' </summary>
    Private Sub BtnSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSound.Click

        btnSend.Focus()
        Dim mypoint As Point = btnSound.PointToScreen(Point.Empty)
        frmVolume.start(mypoint.X, mypoint.Y)

    End Sub


    ''' <summary>
    ''' Lets the patron type an item number on the keypad; timers are paused while it is open, and
    ''' OK sends the number into the barcode path like a scan.
    ''' </summary>
    Private Sub LangSel21_Click(ByVal sender As LangSel2, ByVal e As System.EventArgs) Handles cmdItemEntry.Click
        Dim dr As DialogResult
        KeyPadHead = "Item Number"
        KeyPadEntry = ""

        TimersPauseForDialogue()
        dr = frmKeyPadBig.ShowDialog()
        TimersResumeAfterDialogue()

        If dr = System.Windows.Forms.DialogResult.OK Then
            frmNet.InsertBarcode(KeyPadEntry)
        End If

    End Sub
    Private Sub LangSel21_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CmdItemEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdItemEntry.Load

    End Sub

    ''' <summary>
    ''' Opens the override dialog for the last refused item, but not with the SirsiHorizon ILS
    ''' setting and not while frmOverride.ItemID is empty. Unless security is disabled, a fixed code
    ''' or the utility or admin password must then be entered. Success sets C11_Override, which
    ''' sends the override checkout on the next tick.
    ''' </summary>
    Private Sub PnlOverride_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlOverride.Click

        ResetActivityTimer()
        'override
        If Opt.Options.ILS = Opt.Options.ILStypes.SirsiHorizon Then
            Exit Sub
        End If
        If frmOverride.ItemID = "" Then Exit Sub
        Dim dr As DialogResult
        TimersPauseForDialogue()

        dr = frmOverride.ShowDialog()

        TimersResumeAfterDialogue()

        If dr = System.Windows.Forms.DialogResult.OK Then

            If Not Opt.Options.SecurityDisabled Then
                KeyPadHead = "Override  - Password Required"
                KeyPadEntry = ""
                If frmKeyPadBig.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
                Select Case KeyPadEntry
                    Case "<override-code>", Opt.Options.SecurityPassUtil, Opt.Options.SecurityPassAdmin
                    Case Else
                        DisplayError(Errors.Password)
                        Exit Sub
                End Select
            End If
            OverrideFlag = True
            MyState = States.C11_Override
        End If

    End Sub

    Private Sub PnlOverride_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlOverride.Paint

    End Sub

    Private Sub TmrBarcode_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Player_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Player.Enter

    End Sub

    Private Sub Player_DoubleClickEvent(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_DoubleClickEvent) Handles Player.DoubleClickEvent
        Player.fullScreen = False

    End Sub

    Private Sub LvItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub BtnDone_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Only raises the flag; the tick ends the session once DoneDisable has counted down.
    ''' </summary>
    Private Sub BtnDoneNew_Click(ByVal sender As BlueButton, ByVal e As System.EventArgs) Handles btnDoneNew.Click
        Evt("click", "frmCheckOut", "Done(New) button pressed")
        DonePressed_Flag = True
    End Sub

    ''' <summary>
    ''' Goes straight to payment with the current grid, bypassing the state machine.
    ''' </summary>
    Private Sub BtnDonePay_Click(ByVal sender As BlueButton, ByVal e As System.EventArgs) Handles btnDonePay.Click
        Evt("click", "frmCheckOut", "Done(Pay) button pressed")
        GotoPayment()
    End Sub

    ''' <summary>
    ''' Ends the session. Owed media fees go to payment first. If frmCoin("checkOut") reports money
    ''' on hand, the payment screen takes over and the timers stop. Otherwise the item list is
    ''' rebuilt from the grid and the receipt option picks the next screen. Sessions with no receipt
    ''' items go straight to the card screen.
    ''' </summary>
    Public Sub Done()
        MyState = States.Inactive

        If TotalMediaFee > 0 Then
            GotoPayment()
            Exit Sub
        End If

        ' Check if Money on Hand from Merch Purchase did not come out to deposit total and unlock cases. If so, go back.
        'Merch Item Purchase can take this path
        If frmCoin("checkOut") > 0 Then
            FrmPayCash.CheckOutCompleteMoneyOnHand()
            TimersStopForScreenExit()
            Exit Sub
        End If

        ReloadItemList()

        If ReceiptItemCount > 0 Then

            Select Case Opt.Options.ReceiptOption
                Case Opt.Options.ReceiptOptions.Yes
                    Language.Sound(Language.LangID, "050_take")
                    PrintFeePaidReceipt.PrintReceipt()
                    If Patron.CaseOpenerNeeded Then
                        GotoCaseOpener()
                    Else
                        GotoFormCard()
                    End If
                Case Opt.Options.ReceiptOptions.No
                    If Patron.CaseOpenerNeeded Then
                        GotoCaseOpener()
                    Else
                        Language.Sound(Language.LangID, "051_thankyou")

                        GotoFormCard()
                    End If
                Case Opt.Options.ReceiptOptions.UserDecides
                    GotoFormReceipt()

            End Select
        Else
            GotoFormCard()
        End If
    End Sub

    ''' <summary>
    ''' Fully leaves the screen: turns off the barcode light hold, stops all three timers, stops the
    ''' video, clears the grid and sets MyState to Inactive. Anything needed from the grid must be
    ''' read before this.
    ''' </summary>
    Private Sub TimersStopForScreenExit()
        frmNet.BarcodeKeepLightOn = False
        tmrAutoExit.Enabled = False
        ScreenTimedOut = False
        AutoExitTimer = 0
        MyState = States.Inactive
        dgv.Rows.Clear()
        Player.Ctlcontrols.stop()
        tmrMain.Enabled = False
        tmrVideoRepeat.Enabled = False
    End Sub

    ''' <summary>
    ''' Stops the timers and zeroes the inactivity count without clearing the grid or state, so
    ''' TimersResumeAfterDialogue can carry on where the session was.
    ''' </summary>
    Private Sub TimersPauseForDialogue()
        tmrAutoExit.Enabled = False
        ScreenTimedOut = False
        AutoExitTimer = 0
        tmrMain.Enabled = False
        tmrVideoRepeat.Enabled = False
    End Sub

    Private Sub TimersResumeAfterDialogue()

        AutoExitTimer = 0
        ScreenTimedOut = False
        tmrAutoExit.Enabled = True
        tmrMain.Enabled = True
        tmrVideoRepeat.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets the inactivity count, clears the grid, sets WaitingItem0 and starts the video and all
    ''' three timers; Start calls this before adding the fees row.
    ''' </summary>
    Private Sub TimersInitialize()
        ScreenTimedOut = False
        AutoExitTimer = 0
        tmrAutoExit.Enabled = True

        MyState = States.WaitingItem0

        dgv.Rows.Clear()

        MyState = States.WaitingItem0

        Player.Ctlcontrols.play()
        tmrMain.Enabled = True
        tmrVideoRepeat.Enabled = True
    End Sub
    ''' <summary>
    ''' Counts its own ticks and ends the session once the count exceeds Opt.Options.CheckOutTimer.
    ''' With a limit of 60 the check fails first on the tick where the count is 61, which is the
    ''' 62nd tick after a reset.
    ''' </summary>
    Private Sub TmrAutoExit_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAutoExit.Tick
        If AutoExitTimer > Opt.Options.CheckOutTimer Then
            ScreenTimedOut = True
            ExitDueToTimeout()
            Exit Sub

        End If
        AutoExitTimer += 1
    End Sub
    ''' <summary>
    ''' Called on every patron action and new request, so the auto-exit count restarts from 0.
    ''' </summary>
    Private Sub ResetActivityTimer()
        AutoExitTimer = 0
        ScreenTimedOut = False
    End Sub

    ''' <summary>
    ''' Opens the account screen with the session paused, not ended.
    ''' </summary>
    Private Sub BtnMyAccount1_Click(ByVal sender As btnMyAccount, ByVal e As System.EventArgs) Handles BtnMyAccount1.Click
        ViewMyAccount_Flag = True
        GotoMyAccount()
    End Sub

    Private Sub BtnMyAccount1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMyAccount1.Load

    End Sub
    Private Sub LblInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInfo.Click

    End Sub


    ''' <summary>
    ''' Echoes the typed buffer and toggles a trailing underscore every third tick, so the cursor
    ''' blinks.
    ''' </summary>
    Private Sub TmrBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrBlink.Tick
        Static state As Boolean = False
        Static tick As Integer = 0

        tick += 1

        If tick = 3 Then
            state = Not state
            tick = 0
        End If

        If state Then
            lblKeyEcho.Text = Entry + "_"
        Else
            lblKeyEcho.Text = Entry
        End If

    End Sub

End Class
