' A utility menu screen that hands control to other forms, exits the program, or shuts down or
' reboots the machine. Most buttons follow one sequence: save this form's position and size with
' Opt.Options.SaveForm, call the target form's Start, show it, then hide this form rather than
' closing it, so the same instance can be shown again. GotoFormCard is the shared way back to
' frmCard. The Exit button uses it, and so does the closing handler, which then cancels the close.
' InstallUpdateSyncWithInfo checks for a ClickOnce update, asks the user, and installs it.
Imports System.ComponentModel
Imports System.Deployment.Application

Public Class frmUtilities
    Private Sub BtnCheckIn_Click(sender As Object, e As EventArgs) Handles btnCheckIn.Click
        Opt.Options.SaveForm(Me)
        frmCheckIn.Start()
        frmCheckIn.Show()
        Me.Hide()


        ' DoEvents processes pending window messages so the newly shown form can paint before this
        ' handler returns.
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Restores this form's saved position and size. Its callers pair Start with Show, as this
    ''' form's own handlers do for the other forms.
    ''' </summary>
    Public Sub Start()
        ' there are no controls to fill..

        Opt.Options.GetForm(Me)

    End Sub

    Public Sub GotoFormCard()
        '- formCard override for changing to back level

        ' save position/ size
        Opt.Options.SaveForm(Me)

        '- start & show the "next" form
        frmCard.Start()
        frmCard.Show()

        ' hide --NOT "Close" or "unload" current form
        Me.Hide()

        '- reshow it  (KLUDGE !!  
        ' (so .generic full_screen windows don't hide behind it)
        frmCard.Show()
    End Sub


    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        GotoFormCard()
    End Sub

    Private Sub BtnExitProgram_Click(sender As Object, e As EventArgs) Handles btnExitProgram.Click
        ' End stops the process at once, without raising Closing events, so any cleanup in
        ' EndProgram must run before it.
        frmNet.EndProgram()

        End
    End Sub

    Private Sub BtnOptions_Click(sender As Object, e As EventArgs) Handles btnOptions.Click
        ' Makes the cursor visible before leaving, reversing the Hide done in Load when
        ' DisplayMouse is off.
        System.Windows.Forms.Cursor.Show()
        Opt.Options.SaveForm(Me)

        frmOptions.Start()
        frmOptions.Show()
        Me.Hide()

        ' Shows and focuses frmOptions again after this form is hidden, so frmOptions ends up in
        ' front with keyboard focus.
        frmOptions.Show()
        frmOptions.Focus()



    End Sub

    Private Sub BtnTurnOffComputer_Click(sender As Object, e As EventArgs) Handles btnTurnOffComputer.Click
        ' The scanner laser, its motor and the scanner swing output pin are switched off first,
        ' because End on the following lines terminates the program without further cleanup.
        frmNet.BarcodeLaserLightOff()
        frmNet.LaserMotorOff()

        OutputPin(IOpin.E0_motor_scanner_swing, False)

        ' shutdown.exe with -s powers off after an 8-second delay and shows the given comment.
        ' Process.Start returns immediately, so End quits the program inside that delay.
        System.Diagnostics.Process.Start("ShutDown", "-s -t 8 -c ""Shutdown at User Request""")

        End
    End Sub

    Private Sub BtnRestartComputer_Click(sender As Object, e As EventArgs) Handles btnRestartComputer.Click
        frmNet.BarcodeLaserLightOff()
        frmNet.LaserMotorOff()

        OutputPin(IOpin.E0_motor_scanner_swing, False)

        ' Same as the shutdown handler, but -r reboots instead of powering off.
        System.Diagnostics.Process.Start("ShutDown", "-r -t 8 -c ""Shutdown at User Request""")

        End
    End Sub

    Private Sub BtnCleanScreen_Click(sender As Object, e As EventArgs) Handles btnCleanScreen.Click
        Opt.Options.SaveForm(Me)

        frmCleanScreen.Start()
        frmCleanScreen.Show()
        Me.Hide()

    End Sub

    Private Sub BtnAdvancedDiags_Click(sender As Object, e As EventArgs) Handles btnAdvancedDiags.Click
        Opt.Options.SaveForm(Me)

        frmAdvancedDiags.Start()
        frmAdvancedDiags.Show()
        Me.Hide()

        Application.DoEvents()


    End Sub

    Private Sub BtnRFID_Click(sender As Object, e As EventArgs) Handles btnRFID.Click
        Opt.Options.SaveForm(Me)

        frmRFIDtest.Start()
        frmRFIDtest.Show()
        Me.Hide()

        Application.DoEvents()


    End Sub

    Private Sub BtnOffline_Click(sender As Object, e As EventArgs) Handles btnOffline.Click
        Opt.Options.SaveForm(Me)

        FrmOffline.Start(False)


        FrmOffline.Show()


        FrmOffline.IsShowing = True

        Me.Hide()
        ' BringToFront is called after this form is hidden, which puts FrmOffline at the top of
        ' the window order.
        FrmOffline.BringToFront()
        Application.DoEvents()


    End Sub

    Private Sub InstallUpdateSyncWithInfo()
        Dim info As UpdateCheckInfo = Nothing

        ' Runs only under a ClickOnce network deployment. Otherwise the method returns silently
        ' and shows no message.
        If (ApplicationDeployment.IsNetworkDeployed) Then
            Dim ad As ApplicationDeployment = ApplicationDeployment.CurrentDeployment

            Try
                ' Queries the deployment server. A download failure or an invalid deployment state
                ' shows a message and returns, so info is always set once execution passes the Try
                ' block.
                info = ad.CheckForDetailedUpdate()

            Catch dde As DeploymentDownloadException
                MessageBox.Show("The new version of the application cannot be downloaded at this time. " &
        vbLf & vbLf & "Please check your network connection, or try again later. Error: " & dde.Message)

                Return
            Catch ioe As InvalidOperationException
                MessageBox.Show("This application cannot be updated. It is likely not a ClickOnce application. Error: " & ioe.Message)

                Return
            End Try

            If Not info.UpdateAvailable Then
                MessageBox.Show("No updates found at this time.")


                Return
            End If

            Dim doUpdate As Boolean = True

            ' For an optional update the user chooses OK or Cancel, and anything other than OK
            ' leaves doUpdate False. A required update only shows an information box and then
            ' installs without asking.
            If Not info.IsUpdateRequired Then
                Dim dr As DialogResult = MessageBox.Show("An update is available. Would you like to update the application now?", "Update Available", MessageBoxButtons.OKCancel)

                If Not (System.Windows.Forms.DialogResult.OK = dr) Then
                    doUpdate = False
                End If
            Else
                ' Display a message that the app MUST reboot. Display the minimum required version.
                MessageBox.Show("This application has detected a mandatory update from your current " &
        "version to version " & info.MinimumRequiredVersion.ToString() &
             ". The application will now install the update and restart.",
            "Update Available", MessageBoxButtons.OK,
            MessageBoxIcon.Information)
            End If

            If doUpdate Then
                Try
                    ' Update downloads and applies the new version synchronously, and
                    ' Application.Restart then relaunches the program. Only download failures are
                    ' caught here.
                    ad.Update()
                    MessageBox.Show("The application has been upgraded, and will now restart.")
                    Application.Restart()
                Catch dde As DeploymentDownloadException
                    MessageBox.Show("Cannot install the latest version of the application. " &
            vbLf & vbLf & "Please check your network connection, or try again later.")

                    Return
                End Try
            End If
        End If
    End Sub

    Private Sub BtnDiagnostics_Click(sender As Object, e As EventArgs) Handles btnDiagnostics.Click
        Opt.Options.SaveForm(Me)


        ' In this handler the form is hidden before Start is called, and no Show call follows.
        Me.Hide()
        FrmDiags.Start(False)

    End Sub

    Private Sub BtnBarcodeTest_Click(sender As Object, e As EventArgs) Handles btnBarcodeTest.Click
        Opt.Options.SaveForm(Me)

        FrmBarcode.Start()
        FrmBarcode.Show()
        Me.Hide()

        Application.DoEvents()


    End Sub

    Private Sub BtnUpdates_Click(sender As Object, e As EventArgs) Handles btnUpdates.Click
        Opt.Options.SaveForm(Me)

        ' As with diagnostics, no Show call is made here after Start.
        FrmUpdateApply.Start()
        Me.Hide()


        Application.DoEvents()


    End Sub

    Private Sub BtnStats_Click(sender As Object, e As EventArgs) Handles btnStats.Click
        Opt.Options.SaveForm(Me)

        FrmStatistics.Start()
        FrmStatistics.Show()
        Me.Hide()

        Application.DoEvents()



    End Sub

    Private Sub BtnRFIDcreate_Click(sender As Object, e As EventArgs) Handles btnRFIDcreate.Click

        Opt.Options.SaveForm(Me)

        frmRFIDcreate.Start()
        frmRFIDcreate.Show()
        Me.Hide()

        Application.DoEvents()

    End Sub

    Private Sub FrmBackMenu_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' no this sub keeps a menu from being at odd size or pos.
        If FlagFullScreen Then
            If Not Opt.Options.DisplayMouse Then
                System.Windows.Forms.Cursor.Hide()
            End If
            FullScreen(Me)
        End If
    End Sub

    Private Sub FrmBackMenu_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        GotoFormCard()

        ' Cancelling the close keeps this form instance alive and hidden. GotoFormCard has already
        ' switched the display to frmCard, so a close request acts like the Exit button.
        e.Cancel = True

    End Sub
End Class
