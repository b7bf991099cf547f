' Wraps a PIN entry control in a modal dialog: when shown, it clears the control and seeds it with
' the shared KeyPadEntry, and uses KeyPadHead as the title. It closes with OK after writing the
' entered PIN back to KeyPadEntry, and closes with Cancel on cancel or timeout.
Imports System.Deployment
Imports System.Security.Cryptography
Public Class frmKeyPadBig
    Private Sub PinSmallv21_Cancelled() Handles PinSmallv21.Cancelled
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub PinSmallv21_Entered(ByVal Pin As String) Handles PinSmallv21.Entered
        Me.DialogResult = Windows.Forms.DialogResult.OK
        KeyPadEntry = Pin
        Me.Close()
    End Sub
    Private Sub PinSmallv21_TimeOut() Handles PinSmallv21.TimeOut
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub FrmKeyPadBig_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        PinSmallv21.clear()
        PinSmallv21.Init(KeyPadEntry)
        Me.Text = KeyPadHead
    End Sub
    Private Sub PinSmallv21_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PinSmallv21.Load

    End Sub

End Class
