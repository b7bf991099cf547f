Imports System.IO

''' <summary>
''' Updates screen from Utilities: FrmUpdateGet's status and last message, the files waiting in
''' the Update folder, Apply Now and Check Now; Back goes to the card screen.
''' </summary>
Public Class FrmUpdateApply

    ''' <summary>
    ''' Start applies the stored window settings, fills the screen once so it is not blank before
    ''' the first tick, then starts polling and shows the form.
    ''' </summary>
    Public Sub Start()
        Opt.Options.GetForm(Me)
        ShowStatus()
        tmrRefresh.Enabled = True
        Show()
    End Sub

    ''' <summary>
    ''' The file list is rebuilt from scratch on every call, so files added or removed since the
    ''' last tick show up. A missing Update folder leaves the list empty instead of throwing.
    ''' </summary>
    Private Sub ShowStatus()
        lblStatus.Text = FrmUpdateGet.UpdateStatus.ToString
        lblLastMsg.Text = FrmUpdateGet.UpdateLastMessage
        lstFiles.Items.Clear()
        If Directory.Exists(UpdateFolder) Then
            For Each f In Directory.GetFiles(UpdateFolder)
                lstFiles.Items.Add(Path.GetFileName(f))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Keeps the labels and list in step with FrmUpdateGet while this screen is open.
    ''' </summary>
    Private Sub TmrRefresh_Tick(sender As Object, e As EventArgs) Handles tmrRefresh.Tick
        ShowStatus()
    End Sub

    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        ' Nothing is refreshed here; the next timer tick shows whatever status results.
        FrmUpdateGet.ApplyUpdates()
    End Sub

    Private Sub BtnCheck_Click(sender As Object, e As EventArgs) Handles btnCheck.Click
        FrmUpdateGet.Check_now()
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' Polling stops before the screen is hidden, and Start turns it on again.
        tmrRefresh.Enabled = False
        Opt.Options.SaveForm(Me)
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
        frmCard.Show()
    End Sub

    Private Sub FrmUpdateApply_Load(sender As Object, e As EventArgs) Handles Me.Load
        If FlagFullScreen Then
            If Not Opt.Options.DisplayMouse Then
                System.Windows.Forms.Cursor.Hide()
            End If
            FullScreen(Me)
        End If
    End Sub
End Class
