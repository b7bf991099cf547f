''' <summary>
''' The patron's fines and fees: the total, and the fine items when FineDetails is on. frmCard
''' starts it with False when fees are due; checkout's View My Account starts it with True and is
''' paused until Exit or the timeout resumes it.
''' </summary>
Public Class frmFines

    Private AlreadyCheckingOut As Boolean = False
    ''' <summary>
    ''' Seconds. tmrTimeout keeps the 100 ms default interval.
    ''' </summary>
    Private TimeElapsed As Double = 0
    ''' <summary>
    ''' Milliseconds; the fine items reply is given up after NetTimeLimit.
    ''' </summary>
    Private NetElapsed As Double = 0
    Private Const NetTimeLimit As Integer = 6000

    Public Sub Start(CheckingOut As Boolean)
        Opt.Options.GetForm(Me)
        AlreadyCheckingOut = CheckingOut
        TimeElapsed = 0
        tmrTimeout.Enabled = True
        txtTotal.Text = Format(Patron.FeeAmount, "$0.00")
        ' Checkout goes on only when the options allow fines up to the limit. From a checkout in
        ' progress Exit resumes it, so Continue is not offered there; Pay is offered either way.
        Dim FinesAllowed As Boolean = Opt.Patron.Options.FineAllowed = Opt.Patron.Options.FineAllowedTypes.Limited _
            And Patron.FeeAmount <= Opt.Patron.Options.FineLimit
        btnContinue.Visible = FinesAllowed And Not CheckingOut
        lblPleaseSee.Visible = Not FinesAllowed And Not CheckingOut
        dgv.Rows.Clear()
        grpDetails.Visible = Opt.Patron.Options.FineDetails
        If Opt.Patron.Options.FineDetails Then
            ' The reply appends its fine items to Patron.FineItems.
            Patron.FineItems.Clear()
            frmOverdue.RequestPatronInfoWithFineItems()
            NetElapsed = 0
            tmrGetItemInfo.Enabled = True
        End If
        If Not CheckingOut Then
            Language.Sound(Language.LangID, "059_fee")
        End If
    End Sub

    Private Sub BtnPay_Click(sender As Object, e As EventArgs) Handles btnPay.Click
        TimersStopForScreenExit()
        Opt.Options.SaveForm(Me)
        frmOverdue.AddFineToItemList()
        FrmPayCash.Start(Patron.FeeAmount, 0)
        FrmPayCash.Show()
        Me.Hide()
        FrmPayCash.Show()
    End Sub

    Private Sub BtnContinue_Click(sender As Object, e As EventArgs) Handles btnContinue.Click
        TimersStopForScreenExit()
        Opt.Options.SaveForm(Me)
        FrmCheckOut.Start()
        FrmCheckOut.Show()
        Me.Hide()
        FrmCheckOut.Show()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Returns to where the patron came from: the paused checkout, or the card screen.
        TimersStopForScreenExit()
        If AlreadyCheckingOut Then
            FrmCheckOut.ResumeFromDialog()
            FrmCheckOut.Show()
            Me.Hide()
            FrmCheckOut.Show()
        Else
            Opt.Options.SaveForm(Me)
            frmCard.Start()
            frmCard.Show()
            Me.Hide()
            frmCard.Show()
        End If
    End Sub

    Private Sub TimersStopForScreenExit()
        tmrTimeout.Enabled = False
        tmrGetItemInfo.Enabled = False
    End Sub

    Private Sub TmrTimeout_Tick(sender As Object, e As EventArgs) Handles tmrTimeout.Tick
        If TimeElapsed >= PatronTimeout Then
            BtnExit_Click(btnExit, EventArgs.Empty)
        End If
        TimeElapsed += tmrTimeout.Interval / 1000
    End Sub

    Private Sub TmrGetItemInfo_Tick(sender As Object, e As EventArgs) Handles tmrGetItemInfo.Tick
        NetElapsed += tmrGetItemInfo.Interval
        If NetElapsed > NetTimeLimit Then
            tmrGetItemInfo.Enabled = False
            frmDatabase.Logsip2(True)
        ElseIf frmNet.SIPreplyReady Then
            frmNet.SIPreplyReady = False
            tmrGetItemInfo.Enabled = False
            For Each fi In Patron.FineItems
                dgv.Rows.Add(fi.id, fi.title, fi.price, fi.type)
            Next
            frmDatabase.Logsip2(False)
        End If
    End Sub

    Private Sub FrmFines_Load(sender As Object, e As EventArgs) Handles Me.Load
        If FlagFullScreen Then
            If Opt.Options.DisplayMouse = False Then
                System.Windows.Forms.Cursor.Hide()
            End If
            FullScreen(Me)
        End If
    End Sub
End Class
