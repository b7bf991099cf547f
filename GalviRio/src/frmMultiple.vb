''' <summary>
''' Asked during checkout when the library system refuses an item because it has associated
''' materials (the caller has already played "057_partofset"). OK tells the caller to check it
''' out by override; Cancel and the timeout leave it.
''' </summary>
Public Class frmMultiple

    ''' <summary>
    ''' Seconds. tmrTimeout keeps the 100 ms default interval.
    ''' </summary>
    Dim TimeElapsed As Double = 0

    Private Sub BtnYes_Click(sender As Object, e As EventArgs) Handles btnYes.Click
        tmrTimeout.Enabled = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub BtnNo_Click(sender As Object, e As EventArgs) Handles btnNo.Click
        tmrTimeout.Enabled = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The dialog is hidden, not disposed, between uses, so the timeout restarts each time it
    ''' shows.
    ''' </summary>
    Private Sub FrmMultiple_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            TimeElapsed = 0
            tmrTimeout.Enabled = True
        End If
    End Sub

    Private Sub TmrTimeout_Tick(sender As Object, e As EventArgs) Handles tmrTimeout.Tick
        If TimeElapsed >= 25 Then
            BtnNo_Click(btnNo, EventArgs.Empty)
        End If
        TimeElapsed += tmrTimeout.Interval / 1000
    End Sub

    Private Sub FrmMultiple_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If FlagFullScreen Then
            If Opt.Options.DisplayMouse = False Then
                Cursor.Hide()
            End If
            FullScreen(Me)
        End If
    End Sub
End Class
