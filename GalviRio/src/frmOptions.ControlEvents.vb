' Event handlers for the options form: nearly every setting control only raises the changes flag,
' a few connection fields also raise changes_network, and tmrChange polls that flag to enable
' Save. Numeric boxes are checked in Validating handlers, which either reset bad text to the value
' stored in Opt or clamp it into range. Touch editing works through shared state: the timer stores
' the focused TextBox in KeyPadEdit and enables the edit buttons. Their handlers fill KeyPadHead
' and KeyPadEntry, show a modal keyboard form and copy KeyPadEntry back on OK. The media fee grid
' is edited through keypad forms and a type picker tied to FeeEditRow, with add, remove, move and
' page-scroll buttons whose enabled state follows the selection.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Speech.Synthesis


Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the port box loses focus. It only checks that CInt accepts the text: "8080" passes
    ''' unchanged, while "80a" or an empty box throws and the box is reset to the port stored in
    ''' Opt.Options. The late-bound sender.text reads whichever control raised the event. e.Cancel
    ''' is never set, so focus still moves on after a reset.
    ''' </summary>
    Private Sub TxtPort_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPort.Validating
        Try
            Dim i As Integer = CInt(sender.text)
        Catch ex As Exception
            sender.text = Opt.Options.Port
            MsgBox("Invalid Port Value. Must be integer.", vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts 3 through 60 inclusive. CInt rounds with ties to even, so "2.6" becomes 3 and
    ''' passes, while "2.5" becomes 2 and is rejected. A passing value keeps its original text, so
    ''' "2.6" stays shown as typed. Text that cannot convert throws and takes the same reset path as
    ''' an out-of-range number.
    ''' </summary>
    Private Sub TxtErrTimeout_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtErrTimeout.Validating
        Try
            Dim i As Integer = CInt(sender.text)
            If i < 3 Or i > 60 Then
                ' Restoring the saved timeout raises txtErrTimeout.TextChanged when the text
                ' differs, so changes becomes True even though the value went back to what was
                ' stored.
                sender.text = Opt.Patron.Options.ErrorMessageTimeout
                MsgBox("Invalid Entry. Use a number 3-60.", vbExclamation)
            End If
        Catch ex As Exception
            sender.text = Opt.Patron.Options.ErrorMessageTimeout
            MsgBox("Invalid Entry. Use a number 3-60.", vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Any text CDbl accepts is normalised to two decimals, using the current culture's separator:
    ''' "3.5" becomes "3.50" and "2.456" becomes "2.46". There is no range limit in this handler,
    ''' only a format check.
    ''' </summary>
    Private Sub TxtFineLimit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtFineLimit.Validating
        Try
            Dim d As Double = CDbl(sender.text)
            ' When the formatted text differs from what was typed, as with "3.5" becoming "3.50",
            ' the rewrite raises txtFineLimit.TextChanged and sets changes.
            sender.text = Format(d, "0.00")
        Catch ex As Exception
            sender.text = Format(Opt.Patron.Options.FineLimit, "0.00")
            MsgBox("Invalid Entry. Use a numbers only.", vbExclamation)
        End Try
    End Sub

    '==============================================================================================================================================================
    'Receipt Printing
    '==============================================================================================================================================================
    Private Sub CbReceiptLogo_CheckedChanged(sender As Object, e As EventArgs) Handles cbReceiptLogo.CheckedChanged, cbReceiptShowCard.CheckedChanged, cbReceiptShowName.CheckedChanged
        ' Shared by the logo, show-card and show-name boxes, so a toggle of any of them marks the
        ' form changed. The position radios follow only the logo box and are re-evaluated every
        ' time this runs.
        changes = True
        ' The top/bottom choices are disabled, not cleared, when the logo is off, so the earlier
        ' position survives until the logo is turned back on.
        If cbReceiptLogo.Checked Then
            rbLogoTop.Enabled = True
            rbLogoBottom.Enabled = True
        Else
            rbLogoTop.Enabled = False
            rbLogoBottom.Enabled = False
        End If
    End Sub
    '==============================================================================================================================================================
    'INTEGRATED CATALOG
    '==============================================================================================================================================================
    Private Sub TxtAddress_TextChanged(sender As Object, e As EventArgs) Handles txtAddress.TextChanged
        ' The four connection fields (address, SIP login, SIP password, institution) also set
        ' changes_network, a flag kept separate from changes. The ILS radio buttons below set only
        ' changes.
        changes = True
        changes_network = True
    End Sub

    Private Sub TxtSIPlogin_TextChanged(sender As Object, e As EventArgs) Handles txtSIPlogin.TextChanged
        changes = True
        changes_network = True
    End Sub

    Private Sub TxtSIPpassword_TextChanged(sender As Object, e As EventArgs) Handles txtSIPpassword.TextChanged
        changes = True
        changes_network = True
    End Sub

    Private Sub TxtInstitution_TextChanged(sender As Object, e As EventArgs) Handles txtInstitution.TextChanged
        changes = True
        changes_network = True
    End Sub

    ''' <summary>
    ''' The ILS radios are split across several handlers, but each one only sets changes. A radio
    ''' raises CheckedChanged both when it gains and when it loses the check, so one selection can
    ''' run these handlers twice with the same effect.
    ''' </summary>
    Private Sub RbilsInnovative_CheckedChanged(sender As Object, e As EventArgs) Handles rbilsAleph500.CheckedChanged, rbilsInnovative.CheckedChanged, rbilsVoyager.CheckedChanged, rbilsAtriuum.CheckedChanged, rbilsAGentVERSO.CheckedChanged, rbilsSierra.CheckedChanged
        changes = True
    End Sub

    Private Sub RbilsPolaris_CheckedChanged(sender As Object, e As EventArgs) Handles rbilsKoha.CheckedChanged, rbilsPolaris.CheckedChanged, rbilsWorldShare.CheckedChanged
        changes = True
    End Sub

    Private Sub RbilsSirsi_CheckedChanged(sender As Object, e As EventArgs) Handles rbilsSirsiUnicorn.CheckedChanged
        changes = True
    End Sub

    Private Sub RbilsSIP2_CheckedChanged(sender As Object, e As EventArgs) Handles rbilsSIP2.CheckedChanged
        changes = True
    End Sub
    '===============================================================================================================================================================
    'Offline Tab
    '===============================================================================================================================================================
    Private Sub RbOfflineInform_CheckedChanged(sender As Object, e As EventArgs) Handles radOfflineInform.CheckedChanged
        ' Only the inform option is wired through a Handles clause here.
        changes = True
    End Sub

    Private Sub RbOfflineAllow_CheckedChanged(sender As Object, e As EventArgs)
        changes = True

    End Sub

    Private Sub RbOfflineConditional_CheckedChanged(sender As Object, e As EventArgs)
        changes = True
    End Sub

    '==============================================================================================================================================================
    'PATRON REQUIREMENTS 
    '==============================================================================================================================================================
    Private Sub ChkPasswordRequired_CheckedChanged(sender As Object, e As EventArgs) Handles chkPasswordRequired.CheckedChanged, chkBlockOverdue.CheckedChanged,
        cbPatronCanEnterItem.CheckedChanged, cbPatronCanEnterID.CheckedChanged, chkMyAcctButton.CheckedChanged, chkCheckinButtonMain.CheckedChanged, chkHoldsNotify.CheckedChanged, chkAssociatedItems.CheckedChanged
        ' One handler serves eight unrelated checkboxes in the patron requirements area; a toggle
        ' of any of them marks the form changed.
        changes = True
    End Sub


    Private Sub RbPassNumeric_CheckedChanged(sender As Object, e As EventArgs) Handles rbPassNumeric.CheckedChanged

        changes = True
    End Sub



    Private Sub RbErrSpecific_CheckedChanged(sender As Object, e As EventArgs) Handles rbErrSpecific.CheckedChanged
        changes = True
    End Sub

    Private Sub RbFineStop_CheckedChanged(sender As Object, e As EventArgs) Handles rbFineStop.CheckedChanged
        changes = True
    End Sub

    Private Sub RbPassAlpha_CheckedChanged(sender As Object, e As EventArgs) Handles rbPassAlpha.CheckedChanged
        changes = True
    End Sub

    Private Sub RbErrGeneric_CheckedChanged(sender As Object, e As EventArgs) Handles rbErrGeneric.CheckedChanged
        changes = True
    End Sub

    Private Sub TxtErrTimeout_TextChanged(sender As Object, e As EventArgs) Handles txtErrTimeout.TextChanged
        ' Fires on every keystroke, and also when TxtErrTimeout_Validating or a keypad edit writes
        ' the text back.
        changes = True
    End Sub

    Private Sub RbFineOkay_CheckedChanged(sender As Object, e As EventArgs) Handles rbFineOkay.CheckedChanged
        changes = True
    End Sub

    Private Sub TxtFineLimit_TextChanged(sender As Object, e As EventArgs) Handles txtFineLimit.TextChanged
        changes = True
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'Fee Payment as Coin or Currency
    '-------------------------------------------------------------------------------------------------------------------------------------------------

    Private Sub ChkPaymentCoinEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles chkPaymentCoinEnabled.CheckedChanged

        changes = True
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'This is where we control the AFI settings
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub RbFor001_CheckedChanged(sender As Object, e As EventArgs) Handles rbFor001.CheckedChanged
        ' Each AFI slot has For, Rev and Either radios, and every one of them only flags changes.
        ' Losing and gaining the check both raise CheckedChanged, so one click sets the flag
        ' twice.
        changes = True
    End Sub

    Private Sub RbFor002_CheckedChanged(sender As Object, e As EventArgs) Handles rbFor002.CheckedChanged
        changes = True
    End Sub

    Private Sub RbFor003_CheckedChanged(sender As Object, e As EventArgs) Handles rbFor003.CheckedChanged
        changes = True
    End Sub

    Private Sub RbRev001_CheckedChanged(sender As Object, e As EventArgs) Handles rbRev001.CheckedChanged
        changes = True
    End Sub

    Private Sub RbEither001_CheckedChanged(sender As Object, e As EventArgs) Handles rbEither001.CheckedChanged
        changes = True
    End Sub

    Private Sub RbRev002_CheckedChanged(sender As Object, e As EventArgs) Handles rbRev002.CheckedChanged
        changes = True
    End Sub

    Private Sub RbEither002_CheckedChanged(sender As Object, e As EventArgs) Handles rbEither002.CheckedChanged
        changes = True
    End Sub

    Private Sub RbRev003_CheckedChanged(sender As Object, e As EventArgs) Handles rbRev003.CheckedChanged
        changes = True
    End Sub

    Private Sub RbEither003_CheckedChanged(sender As Object, e As EventArgs) Handles rbEither003.CheckedChanged
        changes = True
    End Sub

    Private Sub RbFor004_CheckedChanged(sender As Object, e As EventArgs) Handles rbFor004.CheckedChanged
        changes = True
    End Sub

    Private Sub RbRev004_CheckedChanged(sender As Object, e As EventArgs) Handles rbRev004.CheckedChanged
        changes = True
    End Sub

    Private Sub RbEither004_CheckedChanged(sender As Object, e As EventArgs) Handles rbEither004.CheckedChanged
        changes = True
    End Sub

    Private Sub RbFor005_CheckedChanged(sender As Object, e As EventArgs) Handles rbFor005.CheckedChanged
        changes = True
    End Sub

    Private Sub RbRev005_CheckedChanged(sender As Object, e As EventArgs) Handles rbRev005.CheckedChanged
        changes = True
    End Sub

    Private Sub RbEither005_CheckedChanged(sender As Object, e As EventArgs) Handles rbEither005.CheckedChanged
        changes = True
    End Sub

    Private Sub RbFor006_CheckedChanged(sender As Object, e As EventArgs) Handles rbFor006.CheckedChanged
        changes = True
    End Sub

    Private Sub RbRev006_CheckedChanged(sender As Object, e As EventArgs) Handles rbRev006.CheckedChanged
        changes = True
    End Sub

    Private Sub RbEither006_CheckedChanged(sender As Object, e As EventArgs) Handles rbEither006.CheckedChanged
        changes = True
    End Sub

    Private Sub RbFor007_CheckedChanged(sender As Object, e As EventArgs) Handles rbFor007.CheckedChanged
        changes = True
    End Sub

    Private Sub RbRev007_CheckedChanged(sender As Object, e As EventArgs) Handles rbRev007.CheckedChanged
        changes = True
    End Sub

    Private Sub RbEither007_CheckedChanged(sender As Object, e As EventArgs) Handles rbEither007.CheckedChanged
        changes = True
    End Sub

    Private Sub RbFor008_CheckedChanged(sender As Object, e As EventArgs) Handles rbFor008.CheckedChanged
        changes = True
    End Sub

    Private Sub RbRev008_CheckedChanged(sender As Object, e As EventArgs) Handles rbRev008.CheckedChanged
        changes = True
    End Sub

    Private Sub RbEither008_CheckedChanged(sender As Object, e As EventArgs) Handles rbEither008.CheckedChanged
        changes = True
    End Sub

    Private Sub RbFor009_CheckedChanged(sender As Object, e As EventArgs) Handles rbFor009.CheckedChanged
        changes = True
    End Sub

    Private Sub RbRev009_CheckedChanged(sender As Object, e As EventArgs) Handles rbRev009.CheckedChanged
        changes = True
    End Sub

    Private Sub RbEither009_CheckedChanged(sender As Object, e As EventArgs) Handles rbEither009.CheckedChanged
        changes = True
    End Sub

    Private Sub RbFor010_CheckedChanged(sender As Object, e As EventArgs) Handles rbFor010.CheckedChanged
        changes = True
    End Sub

    Private Sub RbRev010_CheckedChanged(sender As Object, e As EventArgs) Handles rbRev010.CheckedChanged
        changes = True
    End Sub

    Private Sub RbEither010_CheckedChanged(sender As Object, e As EventArgs) Handles rbEither010.CheckedChanged
        changes = True
    End Sub

    Private Sub RbFor000_CheckedChanged(sender As Object, e As EventArgs) Handles rbFor000.CheckedChanged
        changes = True
    End Sub

    Private Sub RbRev000_CheckedChanged(sender As Object, e As EventArgs) Handles rbRev000.CheckedChanged
        changes = True
    End Sub

    Private Sub RbEither000_CheckedChanged(sender As Object, e As EventArgs) Handles rbEither000.CheckedChanged
        changes = True
    End Sub

    '==============================================================================================================================================================
    'Energy Saver 
    '==============================================================================================================================================================
    Private Sub ChkEnergyEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnergyEnabled.CheckedChanged
        changes = True
    End Sub
    '==============================================================================================================================================================
    'Security
    '==============================================================================================================================================================
    Private Sub ChkSecurityDisable_CheckedChanged(sender As Object, e As EventArgs) Handles chkSecurityDisable.CheckedChanged
        changes = True
    End Sub

    Private Sub TxtSecurityUtil_TextChanged(sender As Object, e As EventArgs) Handles txtSecurityUtil.TextChanged
        changes = True
    End Sub

    Private Sub TxtSecurityAdmin_TextChanged(sender As Object, e As EventArgs) Handles txtSecurityAdmin.TextChanged
        changes = True
    End Sub


    '==============================================================================================================================================================
    'Helpful Hints
    '==============================================================================================================================================================
    Private Sub ChkVideoPrompt_CheckedChanged(sender As Object, e As EventArgs) Handles chkVideoPrompt.CheckedChanged
        changes = True
    End Sub

    Private Sub ChkVideoContinuous_CheckedChanged(sender As Object, e As EventArgs) Handles chkVideoContinuous.CheckedChanged, chkDisplayScannerBeep.CheckedChanged, chkHideVolumeControlMain.CheckedChanged, chkHideVolumeControlCheckout.CheckedChanged
        changes = True
    End Sub
    '==============================================================================================================================================================
    'Receipt Printing
    '==============================================================================================================================================================

    Private Sub RbLogoTop_CheckedChanged(sender As Object, e As EventArgs) Handles rbLogoTop.CheckedChanged
        changes = True
    End Sub

    Private Sub RbLogoBottom_CheckedChanged(sender As Object, e As EventArgs) Handles rbLogoBottom.CheckedChanged
        changes = True
    End Sub

    ''' <summary>
    ''' The main receipt has six top and six bottom text lines. The fourth to sixth lines of each
    ''' block share a single handler.
    ''' </summary>
    Private Sub TxtReceiptTop1_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptTop1.TextChanged
        changes = True
    End Sub

    Private Sub TxtReceiptTop2_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptTop2.TextChanged
        changes = True
    End Sub

    Private Sub TxtReceiptTop3_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptTop3.TextChanged
        changes = True
    End Sub

    Private Sub TxtReceiptTop4_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptTop4.TextChanged, txtReceiptTop5.TextChanged, txtReceiptTop6.TextChanged
        changes = True
    End Sub

    Private Sub TxtReceiptBottom1_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptBottom1.TextChanged
        changes = True
    End Sub

    Private Sub TxtReceiptBottom2_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptBottom2.TextChanged
        changes = True
    End Sub

    Private Sub TxtReceiptBottom3_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptBottom3.TextChanged
        changes = True
    End Sub

    Private Sub TxtReceiptBottom4_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptBottom4.TextChanged, txtReceiptBottom5.TextChanged, txtReceiptBottom6.TextChanged
        changes = True
    End Sub

    ''' <summary>
    ''' The _CI controls form a second receipt layout with four top and four bottom lines. They are
    ''' tracked through the same changes flag, and BtnReceiptCIsame_Click fills them from the main
    ''' layout.
    ''' </summary>
    Private Sub CbReceiptLogo_CI_CheckedChanged(sender As Object, e As EventArgs) Handles cbReceiptLogo_CI.CheckedChanged
        changes = True
    End Sub

    Private Sub RbLogoTop_CI_CheckedChanged(sender As Object, e As EventArgs) Handles rbLogoTop_CI.CheckedChanged
        changes = True
    End Sub

    Private Sub RbLogoBottom_CI_CheckedChanged(sender As Object, e As EventArgs) Handles rbLogoBottom_CI.CheckedChanged
        changes = True
    End Sub

    Private Sub TxtReceiptTop1_CI_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptTop1_CI.TextChanged
        changes = True
    End Sub

    Private Sub TxtReceiptTop2_CI_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptTop2_CI.TextChanged
        changes = True
    End Sub

    Private Sub TxtReceiptTop3_CI_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptTop3_CI.TextChanged
        changes = True
    End Sub

    Private Sub TxtReceiptTop4_CI_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptTop4_CI.TextChanged
        changes = True
    End Sub

    Private Sub TxtReceiptBottom1_CI_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptBottom1_CI.TextChanged
        changes = True
    End Sub

    Private Sub TxtReceiptBottom2_CI_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptBottom2_CI.TextChanged
        changes = True
    End Sub

    Private Sub TxtReceiptBottom3_CI_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptBottom3_CI.TextChanged
        changes = True
    End Sub

    Private Sub TxtReceiptBottom4_CI_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptBottom4_CI.TextChanged
        changes = True
    End Sub

    '==============================================================================================================================================================
    'SIP Timeout
    '==============================================================================================================================================================
    Private Sub ComboBox1_TextChanged(sender As Object, e As EventArgs) Handles cbSIPTimeOut.TextChanged
        ' TextChanged fires both for typed text and for picking a list item that changes the shown
        ' text.
        changes = True
    End Sub


    '==============================================================================================================================================================
    'Email Control
    '==============================================================================================================================================================

    Private Sub RbReceipt_UserDecides_CheckedChanged(sender As Object, e As EventArgs) Handles rbReceipt_UserDecides.CheckedChanged, rbReceiptEmail_UserDecides.CheckedChanged
        ' Each of these handlers is shared between a receipt radio and its email counterpart; both
        ' only flag changes.
        changes = True

    End Sub

    Private Sub RbReceipt_Yes_CheckedChanged(sender As Object, e As EventArgs) Handles rbReceipt_Yes.CheckedChanged, rbReceiptEmail_Yes.CheckedChanged
        changes = True

    End Sub

    Private Sub RbReceipt_No_CheckedChanged(sender As Object, e As EventArgs) Handles rbReceipt_No.CheckedChanged, rbReceiptEmail_No.CheckedChanged
        changes = True

    End Sub

    Private Sub RbReceipt_UserDecidesCI_CheckedChanged(sender As Object, e As EventArgs) Handles rbReceipt_UserDecidesCI.CheckedChanged
        changes = True

    End Sub

    Private Sub RbReceipt_YesCI_CheckedChanged(sender As Object, e As EventArgs) Handles rbReceipt_YesCI.CheckedChanged
        changes = True

    End Sub

    Private Sub RbReceipt_NoCI_CheckedChanged(sender As Object, e As EventArgs) Handles rbReceipt_NoCI.CheckedChanged
        changes = True
    End Sub

    '===============================================================================================================================================================
    'ASSUMED ACTIVE CONTROL
    '===============================================================================================================================================================

    Private Sub TmrChange_Tick(sender As Object, e As EventArgs) Handles tmrChange.Tick
        ' Polled on every tmrChange tick. The Save button follows the changes flag, so it becomes
        ' enabled within one tick of any handler above setting it.
        If changes Then
            btnSave.Enabled = True
        Else
            btnSave.Enabled = False
        End If
        ' When a TextBox has focus, it is remembered in KeyPadEdit and all nine keypad edit
        ' buttons are enabled. The buttons act on KeyPadEdit, not on whatever has focus when they
        ' are clicked.
        If TypeOf Me.ActiveControl Is TextBox Then
            btnEditPatron.Enabled = True
            btnEdit.Enabled = True
            btnEdit2.Enabled = True
            btnEditPassword.Enabled = True
            btnEditRcpCI.Enabled = True
            btnEdit_Service.Enabled = True
            btnEdit_CreditCard.Enabled = True
            btnEditBarcode.Enabled = True
            btnOfflineEdit.Enabled = True
            ' KeyPadEdit keeps the last focused TextBox after focus moves to an edit button, which
            ' is how the Click handlers below find their target.
            KeyPadEdit = Me.ActiveControl
        Else
            ' Clicking an edit button moves focus to it, so a tick can see a button rather than
            ' the TextBox. This empty branch leaves the buttons enabled in that case; without it,
            ' the button could be disabled before its Click runs. Any other focus, such as a
            ' checkbox, disables all nine.
            If Me.ActiveControl Is btnEdit Or Me.ActiveControl Is btnEdit2 Or Me.ActiveControl Is btnEditRcpCI Or Me.ActiveControl Is btnEdit_Service Or
                     Me.ActiveControl Is btnEdit_CreditCard Or Me.ActiveControl Is btnEditPatron Or Me.ActiveControl Is btnEditBarcode Or Me.ActiveControl Is btnOfflineEdit Or Me.ActiveControl Is btnEditPassword Then
            Else
                btnEdit.Enabled = False
                btnEdit2.Enabled = False
                btnEditPassword.Enabled = False
                btnEditRcpCI.Enabled = False
                btnEdit_Service.Enabled = False
                btnEdit_CreditCard.Enabled = False
                btnEditPatron.Enabled = False
                btnEditBarcode.Enabled = False
                btnOfflineEdit.Enabled = False
            End If
        End If
    End Sub

    Private Sub FrmOptions_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Cursor.Show raises the system cursor display count by one, so each call undoes exactly
        ' one Cursor.Hide.
        System.Windows.Forms.Cursor.Show()
    End Sub

    ''' <summary>
    ''' Copies the logo setting, its position and the first four top and bottom lines from the main
    ''' receipt to the _CI layout. The main layout's fifth and sixth lines have no _CI counterpart.
    ''' Each assignment that changes a value raises the target control's own handler, which sets
    ''' changes.
    ''' </summary>
    Private Sub BtnReceiptCIsame_Click(sender As Object, e As EventArgs) Handles btnReceiptCIsame.Click
        cbReceiptLogo_CI.Checked = cbReceiptLogo.Checked
        rbLogoTop_CI.Checked = rbLogoTop.Checked
        rbLogoBottom_CI.Checked = rbLogoBottom.Checked
        txtReceiptTop1_CI.Text = txtReceiptTop1.Text
        txtReceiptTop2_CI.Text = txtReceiptTop2.Text
        txtReceiptTop3_CI.Text = txtReceiptTop3.Text
        txtReceiptTop4_CI.Text = txtReceiptTop4.Text
        txtReceiptBottom1_CI.Text = txtReceiptBottom1.Text
        txtReceiptBottom2_CI.Text = txtReceiptBottom2.Text
        txtReceiptBottom3_CI.Text = txtReceiptBottom3.Text
        txtReceiptBottom4_CI.Text = txtReceiptBottom4.Text
    End Sub

    '===============================================================================================================================================================
    'AUTO SHUTDOWN 
    '===============================================================================================================================================================

    Private Sub ChkAutoShutdown_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoShutdown.CheckedChanged
        changes = True
    End Sub

    Private Sub CbSunday_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbSunday.SelectedIndexChanged
        changes = True
    End Sub

    Private Sub CbMonday_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbMonday.SelectedIndexChanged
        changes = True
    End Sub

    Private Sub CbTuesday_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTuesday.SelectedIndexChanged
        changes = True
    End Sub

    Private Sub CbWednesday_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbWednesday.SelectedIndexChanged
        changes = True
    End Sub

    Private Sub CbThursday_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbThursday.SelectedIndexChanged
        changes = True
    End Sub

    Private Sub CbFriday_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbFriday.SelectedIndexChanged
        changes = True
    End Sub

    Private Sub CbSaturday_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbSaturday.SelectedIndexChanged
        changes = True
    End Sub


    ''' <summary>
    ''' Copies Monday's choice to Tuesday through Friday only; Saturday and Sunday keep their own.
    ''' Each combo whose selection actually changes raises SelectedIndexChanged and so sets changes.
    ''' </summary>
    Private Sub BtnAutoShutCopy_Click(sender As Object, e As EventArgs) Handles btnAutoShutCopy.Click
        cbTuesday.SelectedItem = cbMonday.SelectedItem
        cbWednesday.SelectedItem = cbMonday.SelectedItem
        cbThursday.SelectedItem = cbMonday.SelectedItem
        cbFriday.SelectedItem = cbMonday.SelectedItem
    End Sub

    '===============================================================================================================================================================
    'AFI 
    '===============================================================================================================================================================
    Private Sub TxtAFI_IN_Validating(sender As Object, e As CancelEventArgs) Handles txtAFI_IN.Validating
        ' Clamps the value to 0..255 using Val, which reads only the leading number: "300" becomes
        ' "255" and "-4" becomes "0". "12abc" gives 12, so that text is left as typed.
        If Val(txtAFI_IN.Text) > 255 Then
            txtAFI_IN.Text = "255"
        End If
        If Val(txtAFI_IN.Text) < 0 Then
            txtAFI_IN.Text = "0"
        End If
    End Sub

    Private Sub TxtAFI_OUT_Validating(sender As Object, e As CancelEventArgs) Handles txtAFI_OUT.Validating
        ' Same 0..255 clamp as the incoming AFI box.
        If Val(txtAFI_OUT.Text) > 255 Then
            txtAFI_OUT.Text = "255"
        End If
        If Val(txtAFI_OUT.Text) < 0 Then
            txtAFI_OUT.Text = "0"
        End If
    End Sub

    Private Sub Receipts_Click(sender As Object, e As EventArgs) Handles Receipts.Click

    End Sub

    '===============================================================================================================================================================
    'KEYPAD Buttons
    '===============================================================================================================================================================
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click, btnEdit2.Click
        ' KeyPadHead takes the TextBox's Tag as the keyboard heading, and KeyPadEntry takes its
        ' current text. After an OK result, this handler reads the edited text back from
        ' KeyPadEntry. Cancel leaves the box untouched. Shared by btnEdit and btnEdit2.
        KeyPadHead = KeyPadEdit.Tag
        KeyPadEntry = KeyPadEdit.Text
        If frmKeyboard.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Setting Text raises the box's TextChanged when the value differs, so a keypad edit
            ' marks the form changed just as typing does.
            KeyPadEdit.Text = KeyPadEntry
        End If
    End Sub

    ''' <summary>
    ''' Same exchange as BtnEdit_Click, but shown through frmKeyPadBig instead of frmKeyboard.
    ''' </summary>
    Private Sub BtnEditPassword_Click(sender As Object, e As EventArgs) Handles btnEditPassword.Click
        KeyPadHead = KeyPadEdit.Tag
        KeyPadEntry = KeyPadEdit.Text
        If frmKeyPadBig.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            KeyPadEdit.Text = KeyPadEntry
        End If
    End Sub

    ''' <summary>
    ''' Same Tag/Text exchange with frmKeyboard as BtnEdit_Click, for the target chosen while
    ''' btnEditRcpCI was enabled.
    ''' </summary>
    Private Sub BtnEditRcpCI_Click(sender As Object, e As EventArgs) Handles btnEditRcpCI.Click
        KeyPadHead = KeyPadEdit.Tag
        KeyPadEntry = KeyPadEdit.Text
        If frmKeyboard.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            KeyPadEdit.Text = KeyPadEntry
        End If
    End Sub

    Private Sub GroupBox27_Enter(sender As Object, e As EventArgs) Handles GroupBox27.Enter, GroupBox39.Enter

    End Sub

    'Service Module VERSION WITH TEXTBOX
    Private Sub BtnEdit_Service_Click(sender As Object, e As EventArgs) Handles btnEdit_Service.Click
        ' Same keyboard exchange, acting on whichever TextBox the timer last stored in KeyPadEdit.
        KeyPadHead = KeyPadEdit.Tag
        KeyPadEntry = KeyPadEdit.Text
        If frmKeyboard.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            KeyPadEdit.Text = KeyPadEntry
        End If
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'Horizon
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub RbilsHorizon_CheckedChanged(sender As Object, e As EventArgs) Handles rbilsHorizon.CheckedChanged
        changes = True
    End Sub

    '=========================================================================================================================================================
    ' ILS is None or TLC
    '=========================================================================================================================================================
    Private Sub RbilsNone_CheckedChanged(sender As Object, e As EventArgs) Handles rbilsTLC.CheckedChanged, rbilsNone.CheckedChanged
        changes = True
    End Sub

    '==============================================================================================================================================================
    'ILS URL address
    '==============================================================================================================================================================
    Private Sub TxtPostURL_TextChanged(sender As Object, e As EventArgs) Handles txtPostURL.TextChanged
        ' Unlike the connection fields, the post URL sets only changes, not changes_network.
        changes = True
    End Sub

    '===========================================================================================================================================================

    Private Sub BtnEdit_CreditCard_Click(sender As Object, e As EventArgs) Handles btnEdit_CreditCard.Click
        ' Same keyboard exchange as the other edit buttons, for the credit card fields.
        KeyPadHead = KeyPadEdit.Tag
        KeyPadEntry = KeyPadEdit.Text
        If frmKeyboard.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            KeyPadEdit.Text = KeyPadEntry
        End If
    End Sub

    Private Sub CbPatronDisplayName_CheckedChanged(sender As Object, e As EventArgs) Handles cbPatronDisplayName.CheckedChanged
        changes = True
        ' The name-format radios are usable only while name display is checked. Disabling them
        ' keeps their current choice.
        If cbPatronDisplayName.Checked Then
            radPatronFullName.Enabled = True
            radPatronFirstNameOnly.Enabled = True
        Else
            radPatronFullName.Enabled = False
            radPatronFirstNameOnly.Enabled = False

        End If

    End Sub

    Private Sub ChkFineEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles chkFineEnabled.CheckedChanged
        changes = True
        ' Stop and okay choices apply only while fines are enabled. Disabling them keeps whichever
        ' one was checked.
        If chkFineEnabled.Checked Then
            rbFineStop.Enabled = True
            rbFineOkay.Enabled = True
        Else
            rbFineStop.Enabled = False
            rbFineOkay.Enabled = False
        End If
    End Sub

    '===============================================================================================================================================================
    'MEDIA FEES
    '===============================================================================================================================================================
    Private Sub BtnAddMediaFee_Click(sender As Object, e As EventArgs) Handles btnAddMediaFee.Click
        ' RowCount before insertion is the index just past the last row, so the new row goes at
        ' the end. Column 0 gets the text "I-Type", which the user then replaces through the type
        ' picker opened by clicking that cell.
        Dim r As Integer = dgvMediaFees.RowCount
        dgvMediaFees.Rows.Insert(r)
        dgvMediaFees.Rows(r).Cells(0).Value = "I-Type"
    End Sub

    Private Sub BtnFeesScrollDown_Click(sender As Object, e As EventArgs) Handles btnFeesScrollDown.Click
        ' With no rows there is nothing to scroll to, so the handler returns before reading or
        ' setting the first displayed row.
        If dgvMediaFees.RowCount = 0 Then Exit Sub
        Dim FirstRow As Integer = dgvMediaFees.FirstDisplayedScrollingRowIndex
        ' The page size is one less than the number of rows that fit in the grid's height. '/'
        ' gives a Double that is rounded on assignment. Height 300 with row height 25 gives 12 - 1
        ' = 11. Height 310 gives 12.4 - 1 = 11.4, stored as 11.
        Dim ListPage As Integer = dgvMediaFees.Height / dgvMediaFees.RowTemplate.Height - 1
        FirstRow = FirstRow + ListPage
        ' Clamps to the last row index. A first row of 5 plus 11 in a 12-row grid gives 16, which
        ' is cut to 11.
        If FirstRow > dgvMediaFees.Rows.Count - 1 Then FirstRow = dgvMediaFees.Rows.Count - 1
        dgvMediaFees.FirstDisplayedScrollingRowIndex = FirstRow
    End Sub

    Private Sub BtnFeesScrollUp_Click(sender As Object, e As EventArgs) Handles btnFeesScrollUp.Click
        If dgvMediaFees.RowCount = 0 Then Exit Sub
        Dim FirstRow As Integer = dgvMediaFees.FirstDisplayedScrollingRowIndex
        Dim ListPage As Integer = dgvMediaFees.Height / dgvMediaFees.RowTemplate.Height - 1
        FirstRow = FirstRow - ListPage
        ' Clamps at the top: a first row of 4 minus 11 gives -7, which is set to 0.
        If FirstRow < 0 Then FirstRow = 0
        dgvMediaFees.FirstDisplayedScrollingRowIndex = FirstRow
    End Sub


    Private Sub BtnEdit_MediaFees_Click(sender As Object, e As EventArgs) Handles btnEdit_MediaFees.Click
        Dim x As Integer = 0
        Dim y As Integer = 0
        ' The action depends on the current cell's column. The button is only usable when a cell
        ' is selected.
        If dgvMediaFees.SelectedCells.Count > 0 Then
            x = dgvMediaFees.CurrentCell.ColumnIndex
            y = dgvMediaFees.CurrentCell.RowIndex
            If x < 1 Then Exit Sub  'can't change the first Item
            ' The starting text comes from the first selected cell, while the write goes to
            ' CurrentCell. With a single selected cell, these are the same cell.
            KeyPadEntry = dgvMediaFees.SelectedCells(0).Value
            ' Column 1 is edited on the full keyboard, column 2 on frmKeyPadBig as a price, and
            ' any later column on the keyboard as a comment.
            If x = 1 Then
                KeyPadHead = "Find"
                If frmKeyboard.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    dgvMediaFees.Rows(y).Cells(x).Value = KeyPadEntry
                End If
            ElseIf x = 2 Then
                KeyPadHead = "Price"
                If frmKeyPadBig.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    ' The keypad result passes through Val and is formatted: "3.5" becomes "3.50",
                    ' "12" becomes "12.00", and text with no leading number becomes "0.00".
                    dgvMediaFees.Rows(y).Cells(x).Value = Format(Val(KeyPadEntry), "0.00")
                End If
            Else
                KeyPadHead = "Comment"
                If frmKeyboard.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    dgvMediaFees.Rows(y).Cells(x).Value = KeyPadEntry
                End If
            End If
        Else
            ' With no selection the button disables itself; DgvMediaFees_SelectionChanged enables
            ' it again once a cell outside column 0 is selected.
            btnEdit_MediaFees.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Row of the last grid click. MediaFeeTypeSelected writes the chosen type into column 0 of
    ''' this row.
    ''' </summary>
    Dim FeeEditRow As Integer = 0
    ''' <summary>
    ''' One picker instance is created with the form and reused, being shown and hidden. WithEvents
    ''' lets MediaFeeTypeSelected handle its Selected event.
    ''' </summary>
    Private WithEvents DlgMediaFee As New dlgMediaFeeField

    Private Sub MediaFeeTypeSelected(ByVal value As String) Handles DlgMediaFee.Selected
        Try
            ' If rows were removed after the picker opened, FeeEditRow can point at another row or
            ' past the end. An out-of-range index lands in the Catch, and its message is shown.
            dgvMediaFees.Rows(FeeEditRow).Cells(0).Value = value
            ' RefreshEdit reloads the current cell's editing value from the cell, so a cell in
            ' edit mode shows the new type.
            dgvMediaFees.RefreshEdit()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub DgvMediaFees_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMediaFees.CellClick
        Dim x As Integer = e.ColumnIndex
        FeeEditRow = e.RowIndex
        ' A header click gives RowIndex -1. FeeEditRow is stored as -1 and the picker is neither
        ' shown nor hidden, so a pick made afterwards raises an index exception that is caught in
        ' MediaFeeTypeSelected.
        If FeeEditRow >= 0 Then
            If x = 0 Then
                ' The picker is placed 20 pixels right of the grid and level with its top. The
                ' position is computed from the grid's Location, which is relative to its parent
                ' control.
                Dim ptx As Integer = dgvMediaFees.Location.X + dgvMediaFees.Width + 20
                Dim pty As Integer = dgvMediaFees.Location.Y
                DlgMediaFee.Show()
                DlgMediaFee.start(ptx, pty)
            Else
                ' Clicking any other column hides the picker, and the same instance is shown again
                ' on the next column-0 click.
                DlgMediaFee.Hide()
            End If
        End If
    End Sub

    Private Sub DgvMediaFees_SelectionChanged(sender As Object, e As EventArgs) Handles dgvMediaFees.SelectionChanged
        ' Recomputes every button state from scratch on each selection change. With three rows,
        ' selecting row 0 gives Up off and Down on, and selecting row 2 gives Up on and Down off.
        ' With only one row, both are off.
        Dim dg As DataGridView = dgvMediaFees
        Dim Up As Boolean = True
        Dim Dn As Boolean = True
        If dg.SelectedCells.Count > 0 Then
            btnRemoveMediaFee.Enabled = True
            ' Edit is enabled only outside column 0, because column 0 is changed through the type
            ' picker instead.
            If dg.SelectedCells(0).ColumnIndex > 0 Then
                btnEdit_MediaFees.Enabled = True
            Else
                btnEdit_MediaFees.Enabled = False
            End If
            grpMediaUpDn.Enabled = True
            If dg.RowCount > 1 Then
                If dg.SelectedCells(0).RowIndex = 0 Then Up = False
                If dg.SelectedCells(0).RowIndex = dg.RowCount - 1 Then Dn = False
            Else
                'only one row available
                Up = False
                Dn = False
            End If
        Else
            Up = False
            Dn = False
            btnRemoveMediaFee.Enabled = False
            grpMediaUpDn.Enabled = False
        End If
        btnMoveFeeUp.Enabled = Up
        btnMoveFeeDown.Enabled = Dn
    End Sub

    Private Sub BtnRemoveMediaFee_Click(sender As Object, e As EventArgs) Handles btnRemoveMediaFee.Click
        Dim y As Integer = 0
        If dgvMediaFees.SelectedCells.Count > 0 Then
            ' Only the row of the first selected cell is removed; rows of other selected cells
            ' stay.
            y = dgvMediaFees.SelectedCells(0).RowIndex
            dgvMediaFees.Rows.RemoveAt(y)
        End If
    End Sub

    Private Sub DgvMediaFees_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMediaFees.CellContentClick

    End Sub

    Private Sub BtnMoveFeeUp_Click(sender As Object, e As EventArgs) Handles btnMoveFeeUp.Click
        Dim dg As DataGridView = dgvMediaFees
        ' Row index, row object and column are read before moving, because removing the row
        ' changes CurrentCell. The same DataGridViewRow object is re-inserted, so its cell values
        ' move with it.
        Dim rw As Integer = dg.CurrentCell.RowIndex
        Dim tr As DataGridViewRow = dg.CurrentRow
        Dim Cl As Integer = dg.CurrentCell.ColumnIndex
        ' The top row cannot move up. CurrentCell must exist, and SelectionChanged enables this
        ' button only while a cell is selected.
        If rw = 0 Then Exit Sub
        dg.Rows.Remove(tr)
        dg.Rows.Insert(rw - 1, tr)
        ' The moved row's cell in the same column becomes current, so repeated Up clicks keep
        ' acting on the moved row.
        dg.CurrentCell = dg.Rows(rw - 1).Cells(Cl)
    End Sub

    Private Sub BtnMoveFeeDown_Click(sender As Object, e As EventArgs) Handles btnMoveFeeDown.Click
        Dim dg As DataGridView = dgvMediaFees
        Dim rw As Integer = dg.CurrentCell.RowIndex
        Dim tr As DataGridViewRow = dg.CurrentRow
        Dim Cl As Integer = dg.CurrentCell.ColumnIndex
        ' The last row cannot move down. After removal the grid is one row shorter, so inserting
        ' at rw + 1 places the row one below its old position: row 1 of 4 ends at index 2.
        If rw + 1 >= dg.RowCount Then Exit Sub
        dg.Rows.Remove(tr)
        dg.Rows.Insert(rw + 1, tr)
        ' Same current-cell reset as the Up button, keeping repeated Down clicks on the moved row.
        dg.CurrentCell = dg.Rows(rw + 1).Cells(Cl)

    End Sub


    ''' <summary>
    ''' Reused timer picker; its Selected event is handled by TimerSelected.
    ''' </summary>
    Private WithEvents DlgTimer As New dlgTimerSetting

    ''' <summary>
    ''' Field initializers, including both picker dialogs, run before this body. InitializeComponent
    ''' then creates the designer controls, and each Handles clause in this file attaches to them as
    ''' they are assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub


    Private Sub BtnSelCheckOutTimer_Click(sender As Object, e As EventArgs) Handles btnSelCheckOutTimer.Click
        Dim ptx As Integer
        Dim pty As Integer
        DlgTimer.Show()
        ' Placed 20 pixels right of the button and 100 pixels below its top, using the button's
        ' Location within its parent.
        ptx = btnSelCheckOutTimer.Location.X + btnSelCheckOutTimer.Width + 20
        pty = btnSelCheckOutTimer.Location.Y + 100
        DlgTimer.start(ptx, pty)
    End Sub

    Private Sub TimerSelected(value As String) Handles DlgTimer.Selected
        ' The chosen value is shown in the label exactly as the picker passed it.
        lblCheckOutTimer.Text = value
    End Sub
End Class
