''' <summary>
''' A modal keypad dialog: an entered PIN is stored in KeyPadEntry with result OK, while a timeout
''' or cancel closes it with Cancel.
''' </summary>
Public Class frmKeyPad

    Private Sub PinSmall1_Entered(ByVal a As String) Handles PinSmall1.Entered
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        KeyPadEntry = a
        Me.Close()
    End Sub

    Private Sub PinSmall1_TimeOut() Handles PinSmall1.TimeOut, PinSmall1.Cancelled
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmKeyPad_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Clears the previous entry on every showing and titles the window from KeyPadHead.
        PinSmall1.clear()
        Me.Text = KeyPadHead
    End Sub

    Private Sub PinSmall1_Load(sender As Object, e As EventArgs) Handles PinSmall1.Load

    End Sub
End Class
