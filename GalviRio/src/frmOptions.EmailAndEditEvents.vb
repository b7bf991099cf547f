' Event handlers for the options form. Most controls here only raise the form's changes flag when
' edited, so the form can tell that settings were altered. The edit buttons pass KeyPadEdit's Tag
' and Text through the shared KeyPadHead and KeyPadEntry to a keypad or keyboard dialog, and copy
' the result back only when that dialog returns OK. The e-mail test sends a message built straight
' from the on-screen values, without storing them, and reports the outcome in lblEmailStatus. The
' first attempt to close the form is intercepted and routed through GotoFormCard.
Imports System.Net.Mail
Imports System.Windows.Forms
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The keypad dialog uses KeyPadHead as its title and KeyPadEntry as its starting value, and
    ''' overwrites KeyPadEntry with what was typed; on Cancel or timeout, KeyPadEdit keeps its old
    ''' text.
    ''' </summary>
    Private Sub BtnEditPatron_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditPatron.Click
        KeyPadHead = KeyPadEdit.Tag
        KeyPadEntry = KeyPadEdit.Text
        If frmKeyPadBig.ShowDialog() = Windows.Forms.DialogResult.OK Then KeyPadEdit.Text = KeyPadEntry
    End Sub
    ''' <summary>
    ''' This and the similar handlers below only mark the settings as modified; they neither
    ''' validate nor store the new value.
    ''' </summary>
    Private Sub ChkCaseOpenerAfterPayment_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCaseOpenerAfterPayment.CheckedChanged
        changes = True
    End Sub
    Private Sub ChkDesensitizerNoDesensitizer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDesensitizerNoDesensitizer.CheckedChanged
        changes = True
    End Sub
    Private Sub ChkPaymentAcceptCredit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPaymentAcceptCredit.CheckedChanged
        changes = True
    End Sub
    Private Sub ChkDonateButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPaymentDonateButton.CheckedChanged
        changes = True
    End Sub
    Private Sub ChkBarcodePatronIDvalidationEnable_CheckedChanged(sender As Object, e As EventArgs) _
    Handles chkBarcodePatronIDvalidationEnable.CheckedChanged
        changes = True
    End Sub

    Private Sub TxtBarcodePatronIDprefix_TextChanged(sender As Object, e As EventArgs) Handles txtBarcodePatronIDprefix.TextChanged
        changes = True
    End Sub

    Private Sub ChkBarcodePatronIDshowerr_CheckedChanged(sender As Object, e As EventArgs) _
        Handles chkBarcodePatronIDshowerr.CheckedChanged
        changes = True
    End Sub

    Private Sub ChkBarcodeItemIDvalidationEnable_CheckedChanged(sender As Object, e As EventArgs) Handles chkBarcodeItemIDvalidationEnable.CheckedChanged
        changes = True
    End Sub

    Private Sub TxtBarcodeItemIDprefix_TextChanged(sender As Object, e As EventArgs) Handles txtBarcodeItemIDprefix.TextChanged
        changes = True
    End Sub

    Private Sub ChkBarcodeItemIDshowerr_CheckedChanged(sender As Object, e As EventArgs) Handles chkBarcodeItemIDshowerr.CheckedChanged
        changes = True
    End Sub

    ''' <summary>
    ''' Same hand-off as BtnEditPatron_Click, but through frmKeyboard instead of frmKeyPadBig.
    ''' </summary>
    Private Sub BtnEditBarcode_Click(sender As Object, e As EventArgs) Handles btnEditBarcode.Click
        KeyPadHead = KeyPadEdit.Tag
        KeyPadEntry = KeyPadEdit.Text
        If frmKeyboard.ShowDialog() = DialogResult.OK Then KeyPadEdit.Text = KeyPadEntry
    End Sub
    ''' <summary>
    ''' Also edits KeyPadEdit through frmKeyboard, so it shares that box with the other two edit
    ''' buttons.
    ''' </summary>
    Private Sub BtnOfflineEdit_Click(sender As Object, e As EventArgs) Handles btnOfflineEdit.Click
        KeyPadHead = KeyPadEdit.Tag
        KeyPadEntry = KeyPadEdit.Text
        If frmKeyboard.ShowDialog() = DialogResult.OK Then KeyPadEdit.Text = KeyPadEntry
    End Sub
    Private Sub ChkDemoBarcodes_CheckedChanged(sender As Object, e As EventArgs) Handles chkBarcodeDemoItems.CheckedChanged
        changes = True
    End Sub

    Private Sub Service_Click(sender As Object, e As EventArgs) Handles Service.Click
    End Sub
    Private Sub ChkDisplayMouse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayMouse.CheckedChanged
        changes = True
    End Sub
    Private Sub TxtEmailServer_TextChanged(sender As Object, e As EventArgs) Handles txtEmailServer.TextChanged
        changes = True
    End Sub

    Private Sub TxtEmailPort_TextChanged(sender As Object, e As EventArgs) Handles txtEmailPort.TextChanged
        changes = True
    End Sub

    Private Sub TxtEmailUserName_TextChanged(sender As Object, e As EventArgs) Handles txtEmailUserName.TextChanged
        changes = True
    End Sub

    Private Sub TxtEmailPassword_TextChanged(sender As Object, e As EventArgs) Handles txtEmailPassword.TextChanged
        changes = True
    End Sub
    Private Sub TxtEmailTestDest_TextChanged(sender As Object, e As EventArgs) Handles txtEmailTestDest.TextChanged
        changes = True
    End Sub
    Private Sub CbReceiptEmail_CheckedChanged(sender As Object, e As EventArgs)
        changes = True
    End Sub
    ''' <summary>
    ''' Assigning the text to an Integer forces a conversion: "587" passes, while "abc", empty text
    ''' or a value beyond Integer range throws. The catch then puts back the stored
    ''' Opt.Options.EmailPort value. e.Cancel is never set, so focus still moves on.
    ''' </summary>
    Private Sub TxtEmailPort_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtEmailPort.Validating
        Try
            Dim t As Integer = sender.text
        Catch ex As Exception
            sender.text = Opt.Options.EmailPort
            MsgBox("Invalid Port Value. Must be integer.", vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the unsaved values on screen, so the server settings can be tried before they are kept.
    ''' </summary>
    Private Sub BtnTestEmail_Click(sender As Object, e As EventArgs) Handles btnTestEmail.Click
        lblEmailStatus.Text = "Testing..."
        ' Refresh repaints the label right away, because Send blocks the UI thread until it
        ' finishes or fails.
        lblEmailStatus.Refresh()
        Dim result As String = ""
        Try
            Dim su As MailAddress = Nothing
            ' The user name also serves as the sender address, so it must be a well-formed e-mail
            ' address; otherwise MailAddress throws and the outer catch shows Err2.
            su = New MailAddress(txtEmailUserName.Text)
            Dim topage As New MailAddress(txtEmailTestDest.Text)
            Using msg As New MailMessage(su, topage)
                If txtEmailBcc.Text <> "" Then
                    ' A malformed Bcc address is dropped silently, and the test still goes to the
                    ' main recipient.
                    Try
                        Dim bccpage As New MailAddress(txtEmailBcc.Text)
                        msg.Bcc.Add(bccpage)
                    Catch ex As Exception
                    End Try
                End If
                msg.Subject = "Self-check E-mail Test"

                Dim bodytext As String = "Hello. This is test E-mail from your self-check computer. " & vbCrLf

                bodytext &= vbCrLf
                bodytext &= result
                msg.Body = bodytext

                Using client1 As New SmtpClient(txtEmailServer.Text)

                    ' Val reads only leading digits, so "587abc" gives 587 and "abc" gives 0. A
                    ' port of 0 makes the Port setter throw, which is reported as Err2.
                    client1.Port = Val(txtEmailPort.Text)
                    client1.Credentials = New System.Net.NetworkCredential(txtEmailUserName.Text, txtEmailPassword.Text)
                    client1.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.Network
                    client1.Send(msg) 'Exception is thrown here when login, password, or server are incorrect
                End Using
            End Using
            lblEmailStatus.Text = "Sent OK."
        Catch se As SmtpException
            Dim innerText As String = ""
            If se.InnerException IsNot Nothing Then innerText = se.InnerException.Message
            lblEmailStatus.Text = "Err3: " & se.Message & ".  " & se.Source & ".  " & innerText
        Catch ex As Exception
            lblEmailStatus.Text = "Err2: " & ex.Message
        End Try
    End Sub

    Private Sub TxtEmailBcc_TextChanged(sender As Object, e As EventArgs) Handles txtEmailBcc.TextChanged
        changes = True
    End Sub

    Private Sub CboBarcodeMinLength_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBarcodeMinLength.SelectedIndexChanged

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        changes = True
    End Sub

    Private Sub RadDispColorBlue_CheckedChanged(sender As Object, e As EventArgs) Handles radDispColorBlue.CheckedChanged
        changes = True
    End Sub
    ''' <summary>
    ''' One handler serves both radio buttons, since each change only needs to raise the flag.
    ''' </summary>
    Private Sub RadDispColorRoyalRed_CheckedChanged(sender As Object, e As EventArgs) Handles radDispColorRoyalRed.CheckedChanged, radDispColorDarkGreen.CheckedChanged
        changes = True
    End Sub
    Private Sub TxtCheckin_HoldMatch_TextChanged(sender As Object, e As EventArgs) Handles txtCheckin_HoldMatch.TextChanged
        changes = True
    End Sub

    Private Sub RbilsApollo_CheckedChanged(sender As Object, e As EventArgs) Handles rbilsApollo.CheckedChanged
        changes = True
    End Sub
    ''' <summary>
    ''' StopRecurse is Static, so it keeps its value between calls on this form. The first close is
    ''' cancelled and redirected to GotoFormCard, and every later close goes ahead normally.
    ''' </summary>
    Private Sub FrmOptions_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'Fun With Cleanup
        Static StopRecurse As Boolean = False

        If StopRecurse = False Then
            StopRecurse = True
            GotoFormCard()
            ' Setting Cancel keeps this form from closing, leaving GotoFormCard's screen change in
            ' charge.
            e.Cancel = True
        End If
    End Sub
End Class
