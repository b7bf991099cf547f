' Copies settings between the shared Opt objects and the controls of the options form, with one
' routine per tab and direction. Load routines read values from Opt into check boxes, text boxes,
' radio buttons, track bars, combo boxes and the media fee grid. Save routines appear here only
' for the credit card, media fee and case opener tabs, and they write the control values back
' field for field. Stored enum values are turned into radio button choices through Select Case
' blocks. LoadTab5_EnergySaver fills the shutdown time lists through InitAutoShutdown before
' setting their text, and the scroll and port handlers at the end raise the form's changes flags.
Imports GalviRio.Opt

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------------
    '   SAVE and LOAD TAB settings
    '------------------------------------------------------------------------------------------------------
    Sub SaveTab14_CreditCard()
        'Save  tab Credit Card 
        Opt.CreditCard.APIloginID = txtAPIlogin.Text
        ' Text is copied exactly as typed, with no trimming or checking. LoadTab14_CreditCard
        ' mirrors these assignments one for one, so a new credit card field needs a line in both
        ' routines.
        Opt.CreditCard.TransactionKey = txtTransactionKey.Text
        Opt.CreditCard.PostURL = txtPostURL.Text
        Opt.CreditCard.TestMode = chkCC_Testmode.Checked
        ' The alternate login, key and URL are saved whether or not UseAlternateAccount is
        ' checked, so unchecking the box keeps the alternate values for later.
        Opt.CreditCard.UseAlternateAccount = chkCC_UseAlternateAccount.Checked
        Opt.CreditCard.AlternateAPIlogin = txtCC_AlternateAPIlogin.Text
        Opt.CreditCard.AlternateTransactionKey = txtCC_AlternateTransactionKey.Text
        Opt.CreditCard.AlternatePostURL = txtCC_AlternatePostURL.Text
    End Sub
    ''' <summary>
    ''' Opt.MediaFees.Fees is rebuilt from the grid on every save, one MediaFee per row in row
    ''' order, so the saved list mirrors the grid's current contents.
    ''' </summary>
    Sub SaveTab15_MediaFees()
        'Save  tab Media Fee Setup
        Opt.MediaFees.Enabled = chkMediaFeesEnabled.Checked
        With dgvMediaFees
            ' Clearing the list first means rows deleted from the grid drop out of the saved list
            ' instead of lingering from an earlier save.
            Opt.MediaFees.Fees.Clear()
            For r = 0 To .RowCount - 1
                Dim mf As New Opt.MediaFees.MediaFee
                ' Cells the user never filled hold Nothing. Writing an empty string into each one
                ' lets the ToString calls below run without a null reference, and it also leaves
                ' the grid holding those empty strings afterwards.
                For c = 0 To .ColumnCount - 1
                    If .Rows(r).Cells(c).Value Is Nothing Then
                        .Rows(r).Cells(c).Value = ""
                    End If
                Next
                ' Any '|' is removed from each text field, so a Find value typed as 'CD|DVD' is
                ' saved as 'CDDVD'.
                mf.Lookin = .Rows(r).Cells(0).Value.ToString.Replace("|", "")
                mf.Find = .Rows(r).Cells(1).Value.ToString.Replace("|", "")
                ' The price defaults to '0.00' so the row still gets a price if the conversion
                ' below throws. The empty Catch keeps one bad cell from stopping the rest of the
                ' save.
                mf.Price = "0.00"
                Try
                    ' Val reads only the leading number and always uses "." as the decimal mark,
                    ' so "2.5 per disc" becomes "2.50" and text with no leading number becomes
                    ' "0.00". ToString then rounds to two places with "." as the decimal mark, so
                    ' "1.005" is saved as "1.00" or "1.01" depending on rounding.
                    mf.Price = Val(.Rows(r).Cells(2).Value.ToString.Replace("|", "")).ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                Catch ex As Exception

                End Try
                mf.Comment = .Rows(r).Cells(3).Value.ToString.Replace("|", "")
                ' Fees are appended in grid order, so Fees(r) lines up with row r when
                ' LoadTab15_MediaFees later fills the grid.
                Opt.MediaFees.Fees.Add(mf)
            Next
        End With
    End Sub
    Sub SaveTab16_CaseOpener()
        'Asset Exchange Case Opener
        Opt.CaseOpener.AfterPayment = chkCaseOpenerAfterPayment.Checked
        Opt.CaseOpener.DuringCheckOut = chkCaseOpenerDuringCheckout.Checked
        ' The Always box is marked hidden, but its state is still written here and read back by
        ' LoadTab16_CaseOpener, so whatever value it holds is kept across saves.
        Opt.CaseOpener.Always = chkCaseOpenerAlways.Checked 'hidden
    End Sub

    Sub LoadTab1_SIP2()
        'SIP2
        txtAddress.Text = Opt.Options.IPaddress
        ' Setting Text raises TextChanged when the new value differs from the old one.
        ' TxtPort_TextChanged therefore sets changes and changes_network during this load. If
        ' those flags must be clear after loading, reset them after this call.
        txtPort.Text = Opt.Options.Port
        ' Each stored ILS value checks its own radio button. A value matched by no Case checks
        ' nothing and leaves the earlier selection in place.
        Select Case Opt.Options.ILS
            Case Opt.Options.ILStypes.Atriuum : rbilsAtriuum.Checked = True
            Case Opt.Options.ILStypes.Aleph500 : rbilsAleph500.Checked = True
            Case Opt.Options.ILStypes.SIP2 : rbilsSIP2.Checked = True
            Case Opt.Options.ILStypes.SirsiUnicorn : rbilsSirsiUnicorn.Checked = True
            Case Opt.Options.ILStypes.Innovative : rbilsInnovative.Checked = True
            Case Opt.Options.ILStypes.Polaris : rbilsPolaris.Checked = True
            Case Opt.Options.ILStypes.SirsiHorizon : rbilsHorizon.Checked = True
            Case Opt.Options.ILStypes.None : rbilsNone.Checked = True
            Case Opt.Options.ILStypes.TLC : rbilsTLC.Checked = True
            Case Opt.Options.ILStypes.Voyager : rbilsVoyager.Checked = True
            Case Opt.Options.ILStypes.AGentVERSO : rbilsAGentVERSO.Checked = True
            Case Opt.Options.ILStypes.Koha : rbilsKoha.Checked = True
            Case Opt.Options.ILStypes.Sierra : rbilsSierra.Checked = True
            Case Opt.Options.ILStypes.WorldShare : rbilsWorldShare.Checked = True
            Case Opt.Options.ILStypes.Apollo : rbilsApollo.Checked = True
        End Select
        txtSIPlogin.Text = Opt.Options.SIPlogin
        txtSIPpassword.Text = Opt.Options.SIPpassword
        txtInstitution.Text = Opt.Options.Institution
        cbSIPTimeOut.Text = Opt.Options.SIPTimeOut
    End Sub

    Sub LoadTab2_Offline()
        'Offline
        Select Case Opt.Options.Offline
            Case Opt.Options.OfflineTypes.InformUser : radOfflineInform.Checked = True
            Case Opt.Options.OfflineTypes.AllowCheckout : radOfflineAllow.Checked = True
            Case Opt.Options.OfflineTypes.Conditional : radOfflineConditional.Checked = True
        End Select
        chkOfflineCable.Checked = Opt.Options.OfflineCable
        chkOfflineUseDelinq.Checked = Opt.Options.OfflineUseDelinq
        chkOfflineBlocked.Checked = Opt.Options.OfflineBlocked
        chkOfflineBarred.Checked = Opt.Options.OfflineBarred
        chkOfflineDelinquent.Checked = Opt.Options.OfflineDelinquent
        txtOfflineEmail.Text = Opt.Options.OfflineEmail
    End Sub

    Sub LoadTab3_Patron()
        'Load Patron
        '----------------------------------------------------------
        cbPatronCanEnterID.Checked = Opt.Patron.Options.CanEnterID
        cbPatronCanEnterItem.Checked = Opt.Patron.Options.CanEnterItem
        chkPasswordRequired.Checked = Opt.Patron.Options.PasswordRequired
        ' Both password buttons are set explicitly instead of relying on button grouping, so the
        ' pair ends in a consistent state for either stored type.
        Select Case Opt.Patron.Options.PasswordType
            Case Opt.Patron.Options.PasswordTypes.Numeric
                rbPassNumeric.Checked = True
                rbPassAlpha.Checked = False
            Case Opt.Patron.Options.PasswordTypes.Alpha
                rbPassNumeric.Checked = False
                rbPassAlpha.Checked = True
        End Select
        'Error Messages
        Select Case Opt.Patron.Options.ErrorMessageType
            Case Opt.Patron.Options.ErrorMessageTypes.Specific : rbErrSpecific.Checked = True : rbErrGeneric.Checked = False
            Case Opt.Patron.Options.ErrorMessageTypes.Generic : rbErrSpecific.Checked = False : rbErrGeneric.Checked = True
        End Select
        txtErrTimeout.Text = Opt.Patron.Options.ErrorMessageTimeout
        ' Fines
        chkFineEnabled.Checked = Opt.Patron.Options.FineEnabled
        ' The fine policy buttons are usable only when fines are enabled. Their checked state is
        ' still loaded below, so the stored choice survives while they are greyed out.
        If chkFineEnabled.Checked Then
            rbFineStop.Enabled = True
            rbFineOkay.Enabled = True
        Else
            rbFineStop.Enabled = False
            rbFineOkay.Enabled = False
        End If
        Select Case Opt.Patron.Options.FineAllowed
            Case Opt.Patron.Options.FineAllowedTypes.None : rbFineStop.Checked = True : rbFineOkay.Checked = False
            Case Opt.Patron.Options.FineAllowedTypes.Limited : rbFineStop.Checked = False : rbFineOkay.Checked = True
        End Select
        ' Format with '0.00' shows the limit with two decimals, using the current culture's
        ' decimal mark: 5 shows as 5.00 and 2.5 as 2.50.
        txtFineLimit.Text = Format(Opt.Patron.Options.FineLimit, "0.00")
        chkFineDetails.Checked = Opt.Patron.Options.FineDetails
        'End Fine
        chkAssociatedItems.Checked = Opt.Patron.Options.AssociatedItems
        chkHoldsNotify.Checked = Opt.Patron.Options.HoldsNotify
        chkBlockOverdue.Checked = Opt.Patron.Options.BlockOverdue
        chkCheckinButtonMain.Checked = Opt.Patron.Options.CheckInButtonMain
        chkMyAcctButton.Checked = Opt.Patron.Options.MyAcctButton
        ' For None the name-style buttons are only disabled and keep whatever checked state they
        ' had. The other two cases set both buttons but do not re-enable them, so their Enabled
        ' state comes from the form or from other handlers.
        Select Case Opt.Patron.Options.ShowName
            Case Opt.Patron.Options.ShowNames.None
                cbPatronDisplayName.Checked = False
                radPatronFirstNameOnly.Enabled = False
                radPatronFullName.Enabled = False
            Case Opt.Patron.Options.ShowNames.FullName
                cbPatronDisplayName.Checked = True
                radPatronFirstNameOnly.Checked = False
                radPatronFullName.Checked = True
            Case Opt.Patron.Options.ShowNames.FirstNameOnly
                cbPatronDisplayName.Checked = True
                radPatronFirstNameOnly.Checked = True
                radPatronFullName.Checked = False
        End Select
        '----------------------------------------------------------
    End Sub
    Sub LoadTab4_BarcodeDirection()
        'Barcode Direction
        Select Case Opt.Options.BarcodeDirection(0)
            Case Opt.Options.BarcodeDirectionTypes.Unknown : rbEither000.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Forward : rbFor000.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Reverse : rbRev000.Checked = True
        End Select
        Select Case Opt.Options.BarcodeDirection(1)
            Case Opt.Options.BarcodeDirectionTypes.Unknown : rbEither001.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Forward : rbFor001.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Reverse : rbRev001.Checked = True
        End Select
        Select Case Opt.Options.BarcodeDirection(2)
            Case Opt.Options.BarcodeDirectionTypes.Unknown : rbEither002.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Forward : rbFor002.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Reverse : rbRev002.Checked = True
        End Select
        Select Case Opt.Options.BarcodeDirection(3)
            Case Opt.Options.BarcodeDirectionTypes.Unknown : rbEither003.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Forward : rbFor003.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Reverse : rbRev003.Checked = True
        End Select
        Select Case Opt.Options.BarcodeDirection(4)
            Case Opt.Options.BarcodeDirectionTypes.Unknown : rbEither004.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Forward : rbFor004.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Reverse : rbRev004.Checked = True
        End Select
        Select Case Opt.Options.BarcodeDirection(5)
            Case Opt.Options.BarcodeDirectionTypes.Unknown : rbEither005.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Forward : rbFor005.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Reverse : rbRev005.Checked = True
        End Select
        Select Case Opt.Options.BarcodeDirection(6)
            Case Opt.Options.BarcodeDirectionTypes.Unknown : rbEither006.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Forward : rbFor006.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Reverse : rbRev006.Checked = True
        End Select
        Select Case Opt.Options.BarcodeDirection(7)
            Case Opt.Options.BarcodeDirectionTypes.Unknown : rbEither007.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Forward : rbFor007.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Reverse : rbRev007.Checked = True
        End Select
        Select Case Opt.Options.BarcodeDirection(8)
            Case Opt.Options.BarcodeDirectionTypes.Unknown : rbEither008.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Forward : rbFor008.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Reverse : rbRev008.Checked = True
        End Select
        Select Case Opt.Options.BarcodeDirection(9)
            Case Opt.Options.BarcodeDirectionTypes.Unknown : rbEither009.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Forward : rbFor009.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Reverse : rbRev009.Checked = True
        End Select
        Select Case Opt.Options.BarcodeDirection(10)
            Case Opt.Options.BarcodeDirectionTypes.Unknown : rbEither010.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Forward : rbFor010.Checked = True
            Case Opt.Options.BarcodeDirectionTypes.Reverse : rbRev010.Checked = True
        End Select

        'Barcode Length
        cboBarcodeMinLength.Text = Opt.Options.BarcodeMinLength.ToString()

        'Prefix ID
        'Patron
        chkBarcodePatronIDvalidationEnable.Checked = Opt.Barcode.PatronIDvalidationEnable
        ' The patron and item prefix checks each load three values in the same order: an enable
        ' flag, a prefix text and a show-error flag.
        txtBarcodePatronIDprefix.Text = Opt.Barcode.PatronIDprefix
        chkBarcodePatronIDshowerr.Checked = Opt.Barcode.PatronIDshowerr
        'Item
        chkBarcodeItemIDvalidationEnable.Checked = Opt.Barcode.ItemIDvalidationEnable
        txtBarcodeItemIDprefix.Text = Opt.Barcode.ItemIDprefix
        chkBarcodeItemIDshowerr.Checked = Opt.Barcode.ItemIDshowerr
        'Demo
        chkBarcodeDemoItems.Checked = Opt.Barcode.DemoItems
    End Sub

    Sub LoadTab5_EnergySaver()
        'Energy Saver
        If Opt.Options.EnergySaverEnabled Then
            chkEnergyEnabled.Checked = True
        Else
            chkEnergyEnabled.Checked = False
        End If
        ' InitAutoShutdown has to run before the day boxes get their stored text, so that the time
        ' list exists. It appends items every time it runs, so each call to this routine adds
        ' another full set of times to every box.
        InitAutoShutdown()
        chkAutoShutdown.Checked = Opt.Options.AutoShutDown
        ' Each day's stored text replaces the 09:00 PM default that InitAutoShutdown selected.
        cbSunday.Text = Opt.Options.ShutDownSunday
        cbMonday.Text = Opt.Options.ShutDownMonday
        cbTuesday.Text = Opt.Options.ShutDownTuesday
        cbWednesday.Text = Opt.Options.ShutDownWednesday
        cbThursday.Text = Opt.Options.ShutDownThursday
        cbFriday.Text = Opt.Options.ShutDownFriday
        cbSaturday.Text = Opt.Options.ShutDownSaturday
    End Sub

    Sub LoadTab6_Security()
        'security
        If Opt.Options.SecurityDisabled Then
            chkSecurityDisable.Checked = True
        Else
            chkSecurityDisable.Checked = False
        End If
        txtSecurityUtil.Text = Opt.Options.SecurityPassUtil
        txtSecurityAdmin.Text = Opt.Options.SecurityPassAdmin
    End Sub

    Sub LoadTab7_Display()
        chkVideoPrompt.Checked = Opt.Options.VideoPrompt
        chkVideoContinuous.Checked = Opt.Options.VideoContinuous
        chkDisplayScannerBeep.Checked = Opt.Options.DisplayScannerBeep
        chkDisplayMouse.Checked = Opt.Options.DisplayMouse

        ' Volumes are stored as percentages and scaled to the track bar's range. With Maximum 20
        ' and VideoVolume 50, Value becomes 50*20/100 = 10. The Double result is converted to
        ' Integer with banker's rounding. The stored percentage must lie between 0 and 100, or
        ' Value falls outside the bar's range and TrackBar throws.
        trkVideoVolume.Value = Opt.Options.VideoVolume * trkVideoVolume.Maximum / 100
        trkVolumeMaximum.Value = Opt.Options.VolumeMaximum * trkVolumeMaximum.Maximum / 100
        ' The label converts the value back: 10*100/20 = 50 shows as '50 %'. When Maximum does not
        ' divide evenly the label can show a fraction, for example 7*100/15 gives 46.666... %.
        lblVideoVolume.Text = trkVideoVolume.Value * 100 / trkVideoVolume.Maximum & " %"
        lblVolumeMaximum.Text = trkVolumeMaximum.Value * 100 / trkVolumeMaximum.Maximum & " %"
        chkTouchDisabled.Checked = Opt.Options.TouchDisabled
        lblCheckOutTimer.Text = Opt.Options.CheckOutTimer
        chkHideVolumeControlMain.Checked = Opt.Options.HideVolumeControlMain
        chkHideVolumeControlCheckout.Checked = Opt.Options.HideVolumeControlCheckout
    End Sub

    Sub LoadTab8_ReceiptCheckout()
        'Receipt Printing
        If Opt.Options.ReceiptLogo = True Then
            cbReceiptLogo.Checked = True
        Else
            cbReceiptLogo.Checked = False
        End If
        cbReceiptShowName.Checked = Opt.Options.ReceiptShowName
        cbReceiptShowCard.Checked = Opt.Options.ReceiptShowCardNo
        Select Case Opt.Options.ReceiptLogoPos
            Case Options.LogoPosition.Top : rbLogoTop.Checked = True
            Case Options.LogoPosition.Bottom : rbLogoBottom.Checked = True
        End Select
        Select Case Opt.Options.ReceiptOption
            Case Options.ReceiptOptions.UserDecides : rbReceipt_UserDecides.Checked = True
            Case Options.ReceiptOptions.Yes : rbReceipt_Yes.Checked = True
            Case Options.ReceiptOptions.No : rbReceipt_No.Checked = True
        End Select
        'Custom receipt keeps here
        txtReceiptTop1.Text = Opt.Options.ReceiptMsgTop1
        txtReceiptTop2.Text = Opt.Options.ReceiptMsgTop2
        txtReceiptTop3.Text = Opt.Options.ReceiptMsgTop3
        txtReceiptTop4.Text = Opt.Options.ReceiptMsgTop4
        txtReceiptTop5.Text = Opt.Options.ReceiptMsgTop5
        txtReceiptTop6.Text = Opt.Options.ReceiptMsgTop6

        txtReceiptBottom1.Text = Opt.Options.ReceiptMsgBot1
        txtReceiptBottom2.Text = Opt.Options.ReceiptMsgBot2
        txtReceiptBottom3.Text = Opt.Options.ReceiptMsgBot3
        txtReceiptBottom4.Text = Opt.Options.ReceiptMsgBot4
        txtReceiptBottom5.Text = Opt.Options.ReceiptMsgBot5
        txtReceiptBottom6.Text = Opt.Options.ReceiptMsgBot6

        'Email Receipt
        Select Case Opt.Options.ReceiptEmailOption
            Case Options.ReceiptEmailOptions.UserDecides : rbReceiptEmail_UserDecides.Checked = True
            Case Options.ReceiptEmailOptions.Yes : rbReceiptEmail_Yes.Checked = True
            Case Options.ReceiptEmailOptions.No : rbReceiptEmail_No.Checked = True
        End Select
        'Server stuff
        txtEmailServer.Text = Opt.Options.EmailServer
        txtEmailPort.Text = Opt.Options.EmailPort
        txtEmailUserName.Text = Opt.Options.EmailUserName
        txtEmailPassword.Text = Opt.Options.EmailPassword
        txtEmailTestDest.Text = Opt.Options.EmailTestDest
        txtEmailBcc.Text = Opt.Options.EmailBcc
    End Sub

    Sub LoadTab9_ReceiptCheckIN()
        'Receipt Printing
        If Opt.Options.ReceiptLogo_CI = True Then
            cbReceiptLogo_CI.Checked = True
        Else
            cbReceiptLogo_CI.Checked = False
        End If
        Select Case Opt.Options.ReceiptLogoPos_CI
            Case Options.LogoPosition.Top : rbLogoTop_CI.Checked = True
            Case Options.LogoPosition.Bottom : rbLogoBottom_CI.Checked = True
        End Select
        Select Case Opt.Options.ReceiptOption_CI
            Case Options.ReceiptOptions.UserDecides : rbReceipt_UserDecidesCI.Checked = True
            Case Options.ReceiptOptions.Yes : rbReceipt_YesCI.Checked = True
            Case Options.ReceiptOptions.No : rbReceipt_NoCI.Checked = True
        End Select
        'Custom receipt keeps here
        txtReceiptTop1_CI.Text = Opt.Options.ReceiptMsgTop1_CI
        txtReceiptTop2_CI.Text = Opt.Options.ReceiptMsgTop2_CI
        txtReceiptTop3_CI.Text = Opt.Options.ReceiptMsgTop3_CI
        txtReceiptTop4_CI.Text = Opt.Options.ReceiptMsgTop4_CI

        txtReceiptBottom1_CI.Text = Opt.Options.ReceiptMsgBot1_CI
        txtReceiptBottom2_CI.Text = Opt.Options.ReceiptMsgBot2_CI
        txtReceiptBottom3_CI.Text = Opt.Options.ReceiptMsgBot3_CI
        txtReceiptBottom4_CI.Text = Opt.Options.ReceiptMsgBot4_CI
        txtCheckin_HoldMatch.Text = Opt.Options.Checkin_HoldMatch
    End Sub

    Sub LoadTab10_RFID()
        'RFID
        txtRFIDLibraryName.Text = Opt.Options.RFID_LibraryName
        txtRFIDcountry.Text = Opt.Options.RFID_country
        ' A stored AFI type matched by no Case leaves the buttons unchanged.
        Select Case Opt.Options.RFID_AFI_Type
            Case Options.AFI_Types.AFI_9E9D : rbAFI9E9D.Checked = True
            Case Options.AFI_Types.AFI_07C2 : rbAFI_07C2.Checked = True
            Case Options.AFI_Types.AFI_Other : rbAFI_other.Checked = True
            Case Options.AFI_Types.AFI_None : rbAFI_NONE.Checked = True
        End Select
        ' The custom check-in and check-out AFI values are loaded whatever AFI type is selected,
        ' so they are kept when the user switches to another type.
        txtAFI_IN.Text = Opt.Options.RFID_AFI_OtherCheckIn
        txtAFI_OUT.Text = Opt.Options.RFID_AFI_OtherCheckOut
    End Sub

    Sub LoadTab11_Service()

        chkAutomaticUpdates.Checked = Opt.Options.AutomaticUpdates

        'Galvirio server: remote control 
        chkServerEnable.Checked = Opt.Options.ServerEnabled
        txtServerPort.Text = Opt.Options.ServerPort

        chkAutoReporting.Checked = Opt.Options.DiagAutoReport
        chkDiagnosticReportCopy.Checked = Opt.Options.DiagReportCopy
        txtDiagnosticReportEmail.Text = Opt.Options.DiagReportCopyEmail
    End Sub

    Sub LoadTab12_Desensitizer()
        chkDesensitizerDoublePass.Checked = Opt.Desensitizer.DoublePass
        chkDesensitizerNoDesensitizer.Checked = Opt.Desensitizer.NoDesensitizer
    End Sub

    Sub LoadTab13_Payment()
        'Payment devices
        chkPaymentCoinEnabled.Checked = Opt.Payment.CoinEnabled
        chkPaymentAcceptCredit.Checked = Opt.Payment.CreditCardEnabled
        chkPaymentDonateButton.Checked = Opt.Payment.DonateButtonEnabled
    End Sub

    Sub LoadTab14_CreditCard()
        txtAPIlogin.Text = Opt.CreditCard.APIloginID
        txtTransactionKey.Text = Opt.CreditCard.TransactionKey
        txtPostURL.Text = Opt.CreditCard.PostURL
        chkCC_Testmode.Checked = Opt.CreditCard.TestMode
        'Alternate Account
        chkCC_UseAlternateAccount.Checked = Opt.CreditCard.UseAlternateAccount
        txtCC_AlternateAPIlogin.Text = Opt.CreditCard.AlternateAPIlogin
        txtCC_AlternateTransactionKey.Text = Opt.CreditCard.AlternateTransactionKey
        txtCC_AlternatePostURL.Text = Opt.CreditCard.AlternatePostURL
    End Sub

    Sub LoadTab15_MediaFees()
        'Media Fee Setup
        chkMediaFeesEnabled.Checked = Opt.MediaFees.Enabled
        With dgvMediaFees
            ' Rows are cleared first so that repeated loads do not stack up. Insert(0, cnt) then
            ' adds cnt blank rows in one call, and the loop fills them by index so that row r
            ' holds Fees(r).
            .Rows.Clear()
            Dim cnt As Integer = Opt.MediaFees.Fees.Count
            ' The insert is skipped when there are no fees, because DataGridView rejects an insert
            ' count below one.
            If cnt >= 1 Then
                .Rows.Insert(0, cnt)
                For r = 0 To Opt.MediaFees.Fees.Count - 1
                    .Rows(r).Cells(0).Value = Opt.MediaFees.Fees(r).Lookin
                    .Rows(r).Cells(1).Value = Opt.MediaFees.Fees(r).Find
                    ' The price is shown as the stored string. Values saved by SaveTab15_MediaFees
                    ' already carry two decimals, for example '2.50'.
                    .Rows(r).Cells(2).Value = Opt.MediaFees.Fees(r).Price
                    .Rows(r).Cells(3).Value = Opt.MediaFees.Fees(r).Comment
                Next
            End If
        End With
    End Sub

    Sub LoadTab16_CaseOpener()
        'Asset Exchange --------------------
        chkCaseOpenerAfterPayment.Checked = Opt.CaseOpener.AfterPayment
        chkCaseOpenerDuringCheckout.Checked = Opt.CaseOpener.DuringCheckOut
        chkCaseOpenerAlways.Checked = Opt.CaseOpener.Always 'hidden
    End Sub

    ''' <summary>
    ''' Each day box gets 'Disabled' first, then 96 times at 15-minute steps from 12:00 AM to 11:45
    ''' PM. The loop stops once val reaches 1440, that is, 1425 + 15.
    ''' </summary>
    Sub InitAutoShutdown()
        cbSunday.Items.Add("Disabled")
        cbMonday.Items.Add("Disabled")
        cbTuesday.Items.Add("Disabled")
        cbWednesday.Items.Add("Disabled")
        cbThursday.Items.Add("Disabled")
        cbFriday.Items.Add("Disabled")
        cbSaturday.Items.Add("Disabled")
        Dim ts As String
        ' val counts minutes past midnight. Inside this method it hides the Val function, so Val
        ' cannot be called here.
        Dim val As Long = 0
        Do
            ' Today is midnight of the current date, so AddMinutes(val) gives that time of day.
            ' For example, val = 1260 formats as '09:00 PM'. The AM/PM text follows the current
            ' culture.
            ts = Format$(Today.AddMinutes(val), "hh:mm tt")
            cbSunday.Items.Add(ts)
            cbMonday.Items.Add(ts)
            cbTuesday.Items.Add(ts)
            cbWednesday.Items.Add(ts)
            cbThursday.Items.Add(ts)
            cbFriday.Items.Add(ts)
            cbSaturday.Items.Add(ts)
            val = val + 15
        Loop Until val > 1439
        ' SelectedItem picks the '09:00 PM' entry as the default. It matches only if the formatted
        ' time equals that string exactly. Under a culture with a different AM/PM designator
        ' nothing matches and no item is selected.
        cbSunday.SelectedItem = "09:00 PM"
        cbMonday.SelectedItem = "09:00 PM"
        cbTuesday.SelectedItem = "09:00 PM"
        cbWednesday.SelectedItem = "09:00 PM"
        cbThursday.SelectedItem = "09:00 PM"
        cbFriday.SelectedItem = "09:00 PM"
        cbSaturday.SelectedItem = "09:00 PM"
    End Sub
    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles trkVideoVolume.Scroll
        ' Scroll fires only when the user moves the bar, not when LoadTab7_Display sets Value.
        ' Loading therefore leaves changes alone, while any user move sets it and refreshes the
        ' label with the same scaling.
        changes = True
        lblVideoVolume.Text = trkVideoVolume.Value * 100 / trkVideoVolume.Maximum & " %"
    End Sub
    Private Sub TrkVolumeMaximum_Scroll(sender As Object, e As EventArgs) Handles trkVolumeMaximum.Scroll
        ' Uses the same percentage conversion as the video volume label, so both labels read the
        ' same way for the same bar position.
        changes = True
        lblVolumeMaximum.Text = trkVolumeMaximum.Value * 100 / trkVolumeMaximum.Maximum & " %"
    End Sub

    Private Sub TxtPort_TextChanged(sender As Object, e As EventArgs) Handles txtPort.TextChanged
        ' Any port edit sets both the general and the network change flags, including the edit
        ' made when LoadTab1_SIP2 fills the box.
        changes = True
        changes_network = True
    End Sub
End Class
