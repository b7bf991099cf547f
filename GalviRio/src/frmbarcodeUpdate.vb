''' <summary>
''' Override prompt that closes with DialogResult OK from the override button or Cancel from the
''' exit button, for the caller to read; its Load and Shown handlers do nothing.
''' </summary>
Public Class frmbarcodeUpdate

    Private Sub lbExit_Click(sender As LangButton, e As EventArgs) Handles lbExit.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()
    End Sub

    Private Sub lbOverride_Click(sender As LangButton, e As EventArgs) Handles lbOverride.Click

        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub frmOverride_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub
    Private Sub frmOverride_Shown(sender As Object, e As EventArgs) Handles Me.Shown


    End Sub


End Class
