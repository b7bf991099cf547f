' Edits the program's settings through a tabbed options form, moving values between the form's
' controls and the shared Options, Opt and Barcode settings. On load the form goes full screen
' when FlagFullScreen is set, fills all sixteen tabs from the settings, shows itself, and then
' resets its change flags and starts tmrChange. Saving copies every tab back into the settings in
' a fixed order behind a progress splash, logs the save, calls Options.Save with the
' network-change flag, and closes. Closing passes control on to the card form, and Start hands the
' form to Options.GetForm.
Imports GalviRio.Opt

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    Private Sub FrmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The cursor is hidden only in full-screen mode with DisplayMouse off; outside full screen
        ' the load leaves the cursor as it is.
        If FlagFullScreen = True Then
            If Options.DisplayMouse = False Then
                Cursor.Hide()
            End If

            FullScreen(Me)
        End If

        ' The tabs are filled before the form is shown, so the first visible paint already has the
        ' stored values in place.
        LoadTab1_SIP2()
        LoadTab2_Offline()
        LoadTab3_Patron()
        LoadTab4_BarcodeDirection()
        LoadTab5_EnergySaver()
        LoadTab6_Security()
        LoadTab7_Display()
        LoadTab8_ReceiptCheckout()
        LoadTab9_ReceiptCheckIN()
        LoadTab10_RFID()
        LoadTab11_Service()
        LoadTab12_Desensitizer()
        LoadTab13_Payment()
        LoadTab14_CreditCard()
        LoadTab15_MediaFees()
        LoadTab16_CaseOpener()

        ' The form is shown and pending messages are pumped before the flags are reset. Whatever
        ' the loaders or their control events set in changes_network during filling is overwritten
        ' with False, so only later edits can mark a network change.
        Me.Show()
        Application.DoEvents()

        Me.changes_network = False
        Me.changes = True
        Me.tmrChange.Enabled = True
    End Sub

    ''' <summary>
    ''' Cancel runs none of the SaveTab routines and never calls Options.Save, so anything edited on
    ''' the form is dropped and only the close path runs.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' FrmOptions_Closing runs GotoFormCard once.
        Me.Close()
    End Sub
    ''' <summary>
    ''' With a FrmStartup owner the form only closes: there is no cursor change, no Options.SaveForm
    ''' and no frmCard.Start. Otherwise, outside debug mode, the cursor is set from DisplayMouse,
    ''' the form is passed to Options.SaveForm, and the card form is started before this form
    ''' closes.
    ''' </summary>
    Private Sub GotoFormCard()
        If TypeOf (Me.Owner) Is FrmStartup Then
            Me.Close()
        Else
            If FlagDebugMode = False Then
                If Options.DisplayMouse = False Then
                    Cursor.Hide()
                Else
                    Cursor.Show()
                End If
            End If

            Options.SaveForm(Me)
            frmCard.Start()
            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' Every SaveTab call runs before Options.Save, so the save sees the values just copied from
    ''' the controls. The splash counts seventeen steps: step n is shown just before tab n is saved,
    ''' and step 17 marks the end of the sixteenth tab.
    ''' </summary>
    Private Sub BtnOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SplashWait.Show()
        SplashWait.BringToFront()

        SplashWait.Progress(1, 17)
        SaveTab1_SIP2()
        SplashWait.Progress(2, 17)
        SaveTab2_Offline()
        SplashWait.Progress(3, 17)
        SaveTab3_Patron()
        SplashWait.Progress(4, 17)
        SaveTab4_BarcodeDirection()
        SplashWait.Progress(5, 17)
        SaveTab5_EnergySaver()
        SplashWait.Progress(6, 17)
        SaveTab6_Security()
        SplashWait.Progress(7, 17)
        SaveTab7_Display()
        SplashWait.Progress(8, 17)
        SaveTab8_ReceiptCheckout()
        SplashWait.Progress(9, 17)
        SaveTab9_ReceiptCheckIN()
        SplashWait.Progress(10, 17)
        SaveTab10_RFID()
        SplashWait.Progress(11, 17)
        SaveTab11_Service()
        SplashWait.Progress(12, 17)
        SaveTab12_Desensitizer()
        SplashWait.Progress(13, 17)
        SaveTab13_Payment()
        SplashWait.Progress(14, 17)
        SaveTab14_CreditCard()
        SplashWait.Progress(15, 17)
        SaveTab15_MediaFees()
        SplashWait.Progress(16, 17)
        SaveTab16_CaseOpener()
        SplashWait.Progress(17, 17)

        ' Pumping messages here lets the splash paint its final 17 of 17 before the slower logging
        ' and saving calls block the thread.
        Application.DoEvents()
        Master.LogEvent(FrmNetSip2.Eventtypes.Unknown, "Save Options")


        ' changes_network tells Options.Save whether network settings were edited. It is cleared
        ' right after, so a later save from this form passes False unless the flag is set again.
        Options.Save(Me.changes_network)

        Me.changes_network = False


        Application.DoEvents()
        SplashWait.Hide()

        ' FrmOptions_Closing runs GotoFormCard after Save, so the cursor visibility applied there
        ' uses the DisplayMouse value just chosen.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Address and login texts are copied as typed. SIPTimeOut goes through Val, which reads only
    ''' the leading number: "30 sec" gives 30, and an empty box gives 0.
    ''' </summary>
    Public Sub SaveTab1_SIP2()

        Options.IPaddress = Me.txtAddress.Text
        Options.Port = Me.txtPort.Text
        Options.SIPTimeOut = Val(cbSIPTimeOut.Text)

        ' The first checked radio button in this chain wins. If none is checked, Options.ILS keeps
        ' the value it had before the save.
        If Me.rbilsSIP2.Checked = True Then
            Options.ILS = Options.ILStypes.SIP2
        ElseIf Me.rbilsAtriuum.Checked = True Then
            Options.ILS = Options.ILStypes.Atriuum
        ElseIf Me.rbilsSirsiUnicorn.Checked = True Then
            Options.ILS = Options.ILStypes.SirsiUnicorn
        ElseIf Me.rbilsInnovative.Checked = True Then
            Options.ILS = Options.ILStypes.Innovative
        ElseIf Me.rbilsPolaris.Checked = True Then
            Options.ILS = Options.ILStypes.Polaris
        ElseIf Me.rbilsHorizon.Checked = True Then
            Options.ILS = Options.ILStypes.SirsiHorizon
        ElseIf Me.rbilsNone.Checked = True Then
            Options.ILS = Options.ILStypes.None
        ElseIf Me.rbilsTLC.Checked = True Then
            Options.ILS = Options.ILStypes.TLC
        ElseIf Me.rbilsVoyager.Checked = True Then
            Options.ILS = Options.ILStypes.Voyager
        ElseIf Me.rbilsAleph500.Checked = True Then
            Options.ILS = Options.ILStypes.Aleph500
        ElseIf Me.rbilsAGentVERSO.Checked = True Then
            Options.ILS = Options.ILStypes.AGentVERSO
        ElseIf Me.rbilsKoha.Checked = True Then
            Options.ILS = Options.ILStypes.Koha
        ElseIf Me.rbilsSierra.Checked = True Then
            Options.ILS = Options.ILStypes.Sierra
        ElseIf Me.rbilsWorldShare.Checked = True Then
            Options.ILS = Options.ILStypes.WorldShare
        ElseIf Me.rbilsApollo.Checked = True Then
            Options.ILS = Options.ILStypes.Apollo
        End If

        Options.SIPlogin = Me.txtSIPlogin.Text
        Options.SIPpassword = Me.txtSIPpassword.Text
        Options.Institution = Me.txtInstitution.Text

    End Sub

    ''' <summary>
    ''' If none of the three offline radio buttons is checked, Options.Offline keeps its previous
    ''' value; the check boxes and e-mail text are copied every time.
    ''' </summary>
    Public Sub SaveTab2_Offline()

        If Me.radOfflineInform.Checked = True Then
            Options.Offline = Options.OfflineTypes.InformUser
        ElseIf Me.radOfflineAllow.Checked = True Then
            Options.Offline = Options.OfflineTypes.AllowCheckout
        ElseIf Me.radOfflineConditional.Checked = True Then
            Options.Offline = Options.OfflineTypes.Conditional
        End If

        Options.OfflineCable = Me.chkOfflineCable.Checked
        Options.OfflineUseDelinq = Me.chkOfflineUseDelinq.Checked
        Options.OfflineBlocked = Me.chkOfflineBlocked.Checked
        Options.OfflineBarred = Me.chkOfflineBarred.Checked
        Options.OfflineDelinquent = Me.chkOfflineDelinquent.Checked

        Options.OfflineEmail = Me.txtOfflineEmail.Text

    End Sub
    ''' <summary>
    ''' Patron settings go to Opt.Patron.Options, not to Options. Each radio pair below leaves its
    ''' setting unchanged when neither button is checked.
    ''' </summary>
    Public Sub SaveTab3_Patron()

        Opt.Patron.Options.CanEnterID = Me.cbPatronCanEnterID.Checked
        Opt.Patron.Options.CanEnterItem = Me.cbPatronCanEnterItem.Checked
        Opt.Patron.Options.PasswordRequired = Me.chkPasswordRequired.Checked

        If Me.rbPassNumeric.Checked = True Then
            Opt.Patron.Options.PasswordType = Opt.Patron.Options.PasswordTypes.Numeric
        ElseIf Me.rbPassAlpha.Checked = True Then
            Opt.Patron.Options.PasswordType = Opt.Patron.Options.PasswordTypes.Alpha
        End If

        If Me.rbErrSpecific.Checked = True Then
            Opt.Patron.Options.ErrorMessageType = Opt.Patron.Options.ErrorMessageTypes.Specific
        ElseIf Me.rbErrGeneric.Checked = True Then
            Opt.Patron.Options.ErrorMessageType = Opt.Patron.Options.ErrorMessageTypes.Generic
        End If

        ' The raw text is assigned as typed, with no Val, so whatever conversion happens is the
        ' one the ErrorMessageTimeout property's type applies to this string.
        Opt.Patron.Options.ErrorMessageTimeout = Me.txtErrTimeout.Text


        Opt.Patron.Options.FineEnabled = chkFineEnabled.Checked
        If Me.rbFineStop.Checked Then
            Opt.Patron.Options.FineAllowed = Opt.Patron.Options.FineAllowedTypes.None
        ElseIf Me.rbFineOkay.Checked Then
            Opt.Patron.Options.FineAllowed = Opt.Patron.Options.FineAllowedTypes.Limited
        End If

        ' FineLimit is stored from the text box even when fines are disabled or set to stop, so
        ' the limit survives switching fines off and back on.
        Opt.Patron.Options.FineLimit = Me.txtFineLimit.Text
        Opt.Patron.Options.FineDetails = chkFineDetails.Checked
        Opt.Patron.Options.AssociatedItems = chkAssociatedItems.Checked
        Opt.Patron.Options.HoldsNotify = chkHoldsNotify.Checked
        Opt.Patron.Options.BlockOverdue = chkBlockOverdue.Checked
        Opt.Patron.Options.CheckInButtonMain = chkCheckinButtonMain.Checked

        Opt.Patron.Options.MyAcctButton = chkMyAcctButton.Checked

        ' With the display-name box cleared, ShowName is None whatever the radio buttons say. With
        ' it checked, any state other than first-name-only, including no radio checked, gives
        ' FullName.
        If Me.cbPatronDisplayName.Checked = False Then
            Opt.Patron.Options.ShowName = Opt.Patron.Options.ShowNames.None
        Else
            If Me.radPatronFirstNameOnly.Checked = True Then
                Opt.Patron.Options.ShowName = Opt.Patron.Options.ShowNames.FirstNameOnly
            Else
                Opt.Patron.Options.ShowName = Opt.Patron.Options.ShowNames.FullName
            End If

        End If

    End Sub
    ''' <summary>
    ''' Eleven direction slots, 0 to 10, each take one radio group. Either maps to Unknown and For
    ''' maps to Forward; anything else maps to Reverse, so a group with nothing checked is stored as
    ''' Reverse rather than left unchanged.
    ''' </summary>
    Public Sub SaveTab4_BarcodeDirection()

        If Me.rbEither000.Checked = True Then
            Options.BarcodeDirection(0) = Options.BarcodeDirectionTypes.Unknown
        ElseIf Me.rbFor000.Checked = True Then
            Options.BarcodeDirection(0) = Options.BarcodeDirectionTypes.Forward
        Else
            Options.BarcodeDirection(0) = Options.BarcodeDirectionTypes.Reverse
        End If

        If Me.rbEither001.Checked = True Then
            Options.BarcodeDirection(1) = Options.BarcodeDirectionTypes.Unknown
        ElseIf Me.rbFor001.Checked = True Then
            Options.BarcodeDirection(1) = Options.BarcodeDirectionTypes.Forward
        Else
            Options.BarcodeDirection(1) = Options.BarcodeDirectionTypes.Reverse
        End If

        If Me.rbEither002.Checked = True Then
            Options.BarcodeDirection(2) = Options.BarcodeDirectionTypes.Unknown
        ElseIf Me.rbFor002.Checked = True Then
            Options.BarcodeDirection(2) = Options.BarcodeDirectionTypes.Forward
        Else
            Options.BarcodeDirection(2) = Options.BarcodeDirectionTypes.Reverse
        End If

        If Me.rbEither003.Checked = True Then
            Options.BarcodeDirection(3) = Options.BarcodeDirectionTypes.Unknown
        ElseIf Me.rbFor003.Checked = True Then
            Options.BarcodeDirection(3) = Options.BarcodeDirectionTypes.Forward
        Else
            Options.BarcodeDirection(3) = Options.BarcodeDirectionTypes.Reverse
        End If

        If Me.rbEither004.Checked = True Then
            Options.BarcodeDirection(4) = Options.BarcodeDirectionTypes.Unknown
        ElseIf Me.rbFor004.Checked = True Then
            Options.BarcodeDirection(4) = Options.BarcodeDirectionTypes.Forward
        Else
            Options.BarcodeDirection(4) = Options.BarcodeDirectionTypes.Reverse
        End If

        If Me.rbEither005.Checked = True Then
            Options.BarcodeDirection(5) = Options.BarcodeDirectionTypes.Unknown
        ElseIf Me.rbFor005.Checked = True Then
            Options.BarcodeDirection(5) = Options.BarcodeDirectionTypes.Forward
        Else
            Options.BarcodeDirection(5) = Options.BarcodeDirectionTypes.Reverse
        End If

        If Me.rbEither006.Checked = True Then
            Options.BarcodeDirection(6) = Options.BarcodeDirectionTypes.Unknown
        ElseIf Me.rbFor006.Checked = True Then
            Options.BarcodeDirection(6) = Options.BarcodeDirectionTypes.Forward
        Else
            Options.BarcodeDirection(6) = Options.BarcodeDirectionTypes.Reverse
        End If

        If Me.rbEither007.Checked = True Then
            Options.BarcodeDirection(7) = Options.BarcodeDirectionTypes.Unknown
        ElseIf Me.rbFor007.Checked = True Then
            Options.BarcodeDirection(7) = Options.BarcodeDirectionTypes.Forward
        Else
            Options.BarcodeDirection(7) = Options.BarcodeDirectionTypes.Reverse
        End If

        If Me.rbEither008.Checked = True Then
            Options.BarcodeDirection(8) = Options.BarcodeDirectionTypes.Unknown
        ElseIf Me.rbFor008.Checked = True Then
            Options.BarcodeDirection(8) = Options.BarcodeDirectionTypes.Forward
        Else
            Options.BarcodeDirection(8) = Options.BarcodeDirectionTypes.Reverse
        End If

        If Me.rbEither009.Checked = True Then
            Options.BarcodeDirection(9) = Options.BarcodeDirectionTypes.Unknown
        ElseIf Me.rbFor009.Checked = True Then
            Options.BarcodeDirection(9) = Options.BarcodeDirectionTypes.Forward
        Else
            Options.BarcodeDirection(9) = Options.BarcodeDirectionTypes.Reverse
        End If

        If Me.rbEither010.Checked = True Then
            Options.BarcodeDirection(10) = Options.BarcodeDirectionTypes.Unknown
        ElseIf Me.rbFor010.Checked = True Then
            Options.BarcodeDirection(10) = Options.BarcodeDirectionTypes.Forward
        Else
            Options.BarcodeDirection(10) = Options.BarcodeDirectionTypes.Reverse
        End If

        ' The minimum length comes from the combo text through Val, so an empty or non-numeric
        ' entry stores 0.
        Options.BarcodeMinLength = Val(Me.cboBarcodeMinLength.Text)

        ' Barcode ID validation settings are written to Barcode, not Options. Prefixes are stored
        ' as typed, and empty text means an empty prefix.
        Barcode.PatronIDvalidationEnable = Me.chkBarcodePatronIDvalidationEnable.Checked
        Barcode.PatronIDprefix = Me.txtBarcodePatronIDprefix.Text
        Barcode.PatronIDshowerr = Me.chkBarcodePatronIDshowerr.Checked
        Barcode.ItemIDvalidationEnable = Me.chkBarcodeItemIDvalidationEnable.Checked
        Barcode.ItemIDprefix = Me.txtBarcodeItemIDprefix.Text
        Barcode.ItemIDshowerr = Me.chkBarcodeItemIDshowerr.Checked
        Barcode.DemoItems = Me.chkBarcodeDemoItems.Checked

    End Sub
    ''' <summary>
    ''' Each weekday's shutdown value is the combo box text stored verbatim, with no Val or other
    ''' parsing. AutoShutDown is saved separately from these texts.
    ''' </summary>
    Public Sub SaveTab5_EnergySaver()

        Options.EnergySaverEnabled = Me.chkEnergyEnabled.Checked

        Options.AutoShutDown = Me.chkAutoShutdown.Checked
        Options.ShutDownSunday = Me.cbSunday.Text
        Options.ShutDownMonday = Me.cbMonday.Text
        Options.ShutDownTuesday = Me.cbTuesday.Text
        Options.ShutDownWednesday = Me.cbWednesday.Text
        Options.ShutDownThursday = Me.cbThursday.Text
        Options.ShutDownFriday = Me.cbFriday.Text
        Options.ShutDownSaturday = Me.cbSaturday.Text

    End Sub
    ''' <summary>
    ''' SecurityDisabled mirrors the check box, and both password texts are copied whether or not
    ''' security is disabled.
    ''' </summary>
    Public Sub SaveTab6_Security()

        If Me.chkSecurityDisable.Checked Then
            Options.SecurityDisabled = True
        Else
            Options.SecurityDisabled = False
        End If

        Options.SecurityPassUtil = Me.txtSecurityUtil.Text
        Options.SecurityPassAdmin = Me.txtSecurityAdmin.Text

    End Sub
    Public Sub SaveTab7_Display()
        ' With On Error Resume Next, a statement that fails is skipped, that option keeps its old
        ' value, and the remaining display options are still saved.
        On Error Resume Next

        Options.VideoPrompt = Me.chkVideoPrompt.Checked
        Options.VideoContinuous = Me.chkVideoContinuous.Checked
        Options.DisplayScannerBeep = Me.chkDisplayScannerBeep.Checked

        ' Slider positions are stored as percentages of each slider's maximum. For example, Value
        ' 5 with Maximum 10 gives 5 * 100 / 10 = 50, and a slider at its maximum always gives 100.
        Options.VideoVolume = ((Me.trkVideoVolume.Value * 100) / Me.trkVideoVolume.Maximum)
        Options.VolumeMaximum = ((Me.trkVolumeMaximum.Value * 100) / Me.trkVolumeMaximum.Maximum)
        Options.DisplayMouse = Me.chkDisplayMouse.Checked
        Options.TouchDisabled = Me.chkTouchDisabled.Checked
        ' The checkout timer is read back from the label text with Val, so a label showing "45"
        ' stores 45 and an empty label stores 0.
        Options.CheckOutTimer = Val(lblCheckOutTimer.Text)

        Options.HideVolumeControlMain = Me.chkHideVolumeControlMain.Checked
        Options.HideVolumeControlCheckout = Me.chkHideVolumeControlCheckout.Checked

    End Sub
    Public Sub SaveTab8_ReceiptCheckout()

        ' ReceiptLogo mirrors the check box. The logo position is Top only when rbLogoTop is
        ' checked; any other state stores Bottom.
        If Me.cbReceiptLogo.Checked = True Then
            Options.ReceiptLogo = True
        Else
            Options.ReceiptLogo = False
        End If

        Options.ReceiptShowName = Me.cbReceiptShowName.Checked
        Options.ReceiptShowCardNo = Me.cbReceiptShowCard.Checked

        If Me.rbLogoTop.Checked Then
            Options.ReceiptLogoPos = Options.LogoPosition.Top
        Else
            Options.ReceiptLogoPos = Options.LogoPosition.Bottom
        End If

        ' UserDecides and Yes are tested in that order, and everything else, including no button
        ' checked, becomes No.
        If Me.rbReceipt_UserDecides.Checked = True Then
            Options.ReceiptOption = Options.ReceiptOptions.UserDecides
        ElseIf Me.rbReceipt_Yes.Checked = True Then
            Options.ReceiptOption = Options.ReceiptOptions.Yes
        Else
            Options.ReceiptOption = Options.ReceiptOptions.No
        End If


        ' The checkout receipt has six top and six bottom message lines, each copied as typed; the
        ' check-in receipt has only four of each.
        Options.ReceiptMsgTop1 = Me.txtReceiptTop1.Text
        Options.ReceiptMsgTop2 = Me.txtReceiptTop2.Text
        Options.ReceiptMsgTop3 = Me.txtReceiptTop3.Text
        Options.ReceiptMsgTop4 = Me.txtReceiptTop4.Text
        Options.ReceiptMsgTop5 = Me.txtReceiptTop5.Text
        Options.ReceiptMsgTop6 = Me.txtReceiptTop6.Text

        Options.ReceiptMsgBot1 = Me.txtReceiptBottom1.Text
        Options.ReceiptMsgBot2 = Me.txtReceiptBottom2.Text
        Options.ReceiptMsgBot3 = Me.txtReceiptBottom3.Text
        Options.ReceiptMsgBot4 = Me.txtReceiptBottom4.Text
        Options.ReceiptMsgBot5 = Me.txtReceiptBottom5.Text
        Options.ReceiptMsgBot6 = Me.txtReceiptBottom6.Text

        ' Receipt e-mail follows the same rule as the printed receipt: no matching button means
        ' No. The e-mail server fields are stored as typed, including the password text.
        If Me.rbReceiptEmail_UserDecides.Checked = True Then
            Options.ReceiptEmailOption = Options.ReceiptEmailOptions.UserDecides
        ElseIf Me.rbReceiptEmail_Yes.Checked = True Then
            Options.ReceiptEmailOption = Options.ReceiptEmailOptions.Yes
        Else
            Options.ReceiptEmailOption = Options.ReceiptEmailOptions.No
        End If

        Options.EmailServer = Me.txtEmailServer.Text
        Options.EmailPort = Me.txtEmailPort.Text
        Options.EmailUserName = Me.txtEmailUserName.Text
        Options.EmailPassword = Me.txtEmailPassword.Text
        Options.EmailTestDest = Me.txtEmailTestDest.Text
        Options.EmailBcc = Me.txtEmailBcc.Text

    End Sub
    ''' <summary>
    ''' Check-in receipt settings mirror the checkout ones, using the _CI fields and controls, with
    ''' the same Top/Bottom and UserDecides/Yes/No fallbacks.
    ''' </summary>
    Public Sub SaveTab9_ReceiptCheckIN()

        If Me.cbReceiptLogo_CI.Checked = True Then
            Options.ReceiptLogo_CI = True
        Else
            Options.ReceiptLogo_CI = False
        End If

        If Me.rbLogoTop_CI.Checked Then
            Options.ReceiptLogoPos_CI = Options.LogoPosition.Top
        Else
            Options.ReceiptLogoPos_CI = Options.LogoPosition.Bottom
        End If

        If Me.rbReceipt_UserDecidesCI.Checked = True Then
            Options.ReceiptOption_CI = Options.ReceiptOptions.UserDecides
        ElseIf Me.rbReceipt_YesCI.Checked = True Then
            Options.ReceiptOption_CI = Options.ReceiptOptions.Yes
        Else
            Options.ReceiptOption_CI = Options.ReceiptOptions.No
        End If

        Options.ReceiptMsgTop1_CI = Me.txtReceiptTop1_CI.Text
        Options.ReceiptMsgTop2_CI = Me.txtReceiptTop2_CI.Text
        Options.ReceiptMsgTop3_CI = Me.txtReceiptTop3_CI.Text
        Options.ReceiptMsgTop4_CI = Me.txtReceiptTop4_CI.Text

        Options.ReceiptMsgBot1_CI = Me.txtReceiptBottom1_CI.Text
        Options.ReceiptMsgBot2_CI = Me.txtReceiptBottom2_CI.Text
        Options.ReceiptMsgBot3_CI = Me.txtReceiptBottom3_CI.Text
        Options.ReceiptMsgBot4_CI = Me.txtReceiptBottom4_CI.Text

        ' The hold-match text is saved with the check-in options as typed.
        Options.Checkin_HoldMatch = Me.txtCheckin_HoldMatch.Text

    End Sub
    Public Sub SaveTab10_RFID()

        Options.RFID_LibraryName = Me.txtRFIDLibraryName.Text
        Options.RFID_country = Me.txtRFIDcountry.Text

        ' If none of the three AFI radio buttons is checked, AFI_None is stored. The two custom
        ' AFI texts below are saved whatever type is selected, so they survive a switch away from
        ' AFI_Other.
        If rbAFI9E9D.Checked = True Then
            Options.RFID_AFI_Type = Options.AFI_Types.AFI_9E9D
        ElseIf rbAFI_07C2.Checked = True Then
            Options.RFID_AFI_Type = Options.AFI_Types.AFI_07C2
        ElseIf rbAFI_other.Checked = True Then
            Options.RFID_AFI_Type = Options.AFI_Types.AFI_Other
        Else
            Options.RFID_AFI_Type = Options.AFI_Types.AFI_None
        End If

        Options.RFID_AFI_OtherCheckIn = Me.txtAFI_IN.Text
        Options.RFID_AFI_OtherCheckOut = Me.txtAFI_OUT.Text

    End Sub
    ''' <summary>
    ''' ServerPort is assigned from the text box without Val, unlike the SIP timeout. The
    ''' diagnostics copy address is stored even when copying is turned off.
    ''' </summary>
    Public Sub SaveTab11_Service()


        Options.ServerEnabled = Me.chkServerEnable.Checked
        Options.AutomaticUpdates = Me.chkAutomaticUpdates.Checked
        Options.ServerPort = Me.txtServerPort.Text


        Options.DiagAutoReport = Me.chkAutoReporting.Checked
        Options.DiagReportCopy = Me.chkDiagnosticReportCopy.Checked
        Options.DiagReportCopyEmail = Me.txtDiagnosticReportEmail.Text

    End Sub

    ''' <summary>
    ''' Desensitizer flags go to Opt.Desensitizer as two independent check boxes; nothing here stops
    ''' both from being set.
    ''' </summary>
    Public Sub SaveTab12_Desensitizer()

        Opt.Desensitizer.DoublePass = chkDesensitizerDoublePass.Checked
        Opt.Desensitizer.NoDesensitizer = chkDesensitizerNoDesensitizer.Checked

    End Sub
    ''' <summary>
    ''' Payment flags go to Opt.Payment, and each one mirrors its check box.
    ''' </summary>
    Public Sub SaveTab13_Payment()

        Opt.Payment.CoinEnabled = chkPaymentCoinEnabled.Checked
        Opt.Payment.CreditCardEnabled = chkPaymentAcceptCredit.Checked
        Opt.Payment.DonateButtonEnabled = chkPaymentDonateButton.Checked

    End Sub

    ''' <summary>
    ''' Start does nothing but pass this form to Options.GetForm.
    ''' </summary>
    Public Sub Start()
        Options.GetForm(Me)
    End Sub
End Class
