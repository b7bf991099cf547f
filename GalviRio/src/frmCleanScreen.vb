''' <summary>
''' Cleaning screen from Utilities: a dark, nearly empty screen so the touch screen can be wiped,
''' with Done back to the card screen.
''' </summary>
Public Class frmCleanScreen

    Public Sub Start()
        Opt.Options.GetForm(Me)
    End Sub

    Private Sub BtnDone_Click(sender As Object, e As EventArgs) Handles btnDone.Click
        Opt.Options.SaveForm(Me)
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
        frmCard.Show()
    End Sub

    Private Sub FrmCleanScreen_Load(sender As Object, e As EventArgs) Handles Me.Load
        If FlagFullScreen Then
            If Not Opt.Options.DisplayMouse Then
                System.Windows.Forms.Cursor.Hide()
            End If
            FullScreen(Me)
        End If
    End Sub
End Class
