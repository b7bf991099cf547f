' Runs a kiosk screen that plays a muted video and a spoken prompt while a case is placed in an
' opener, then hands control back to frmCard. Start resets the sensor state, sets the countdown
' and starts the timers and video. TmrTimeout_Tick polls two input pins each tick and shortens or
' extends the countdown when a reading changes. When the countdown runs out, TmrTimeout_Tick calls
' GotoFormCard. tmrVideoRepeat_Tick restarts the video whenever PlayerStateCheck finds it stopped
' or ended, but only while Active is set.
Imports WMPLib
Imports GalviRio.IOmod

Public Class frmCaseOpener


    Public ScreenTimeOut As Double = 90
    Public Active As Boolean = False
    ''' <summary>
    ''' Seconds left on this screen, reduced by the timer interval on each tick and moved by the
    ''' sensor edges.
    ''' </summary>
    Dim TimeRemaining As Double = 90
    ''' <summary>
    ''' Each "Was" flag holds the previous tick's reading, so the tick handler reacts to changes
    ''' rather than steady levels.
    ''' </summary>
    Dim PersonWasPresent As Boolean = True
    Dim PersonIsPresent As Boolean = True
    Dim CaseWasInOpener As Boolean = False
    Dim CaseInOpener As Boolean = False
    Dim VideoPlayAgain As Boolean = False

    Private Sub BtnYes_Click(sender As Object, e As EventArgs)



    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        GotoFormCard()
    End Sub

    ''' <summary>
    ''' Clearing Active and disabling tmrTimeout first stops both timer handlers from acting on this
    ''' hidden form.
    ''' </summary>
    Public Sub GotoFormCard()
        Player.Ctlcontrols.stop()
        Active = False
        tmrTimeout.Enabled = False
        Language.Sound(Language.LangID, "051_thankyou")
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
        Application.DoEvents()
    End Sub

    Public Sub Start()
        PersonWasPresent = True
        PersonIsPresent = True
        CaseInOpener = False
        CaseWasInOpener = False

        CaseSecurity.Enabled = False

        ScreenTimeOut = 90
        TimeRemaining = ScreenTimeOut
        tmrTimeout.Enabled = True
        tmrUpdate.Enabled = True

        Dim file As String = ""

        file = MediaFolder & "vid_onetime_case.wmv"
        Player.URL = file
        Player.settings.mute = True
        Active = True
        Player.Ctlcontrols.play()

        Language.Sound(Language.LangID, "062_caseopen")

    End Sub

    Private Sub TmrTimeout_Tick(sender As Object, e As EventArgs) Handles tmrTimeout.Tick

        PersonIsPresent = InputPin(IOpin.C2_person_detector)

        ' This fires only on the tick where the person leaves. More than 40 seconds left is cut to
        ' 39, so 75 becomes 39, while 20 stays 20.
        If PersonIsPresent = False And PersonWasPresent = True Then
            If TimeRemaining > 40 Then
                TimeRemaining = 39 ' Give person 40 seconds to put the case in the opener.
            End If
        End If

        PersonWasPresent = PersonIsPresent


        ' The pin reading is inverted: a false input counts as a case in the opener.
        CaseInOpener = Not InputPin(IOpin.C7)

        ' This fires when the case is removed. If fewer than 30 seconds remain, the time is raised
        ' to 35, so 12 becomes 35.
        If CaseInOpener = False And CaseWasInOpener = True Then
            If TimeRemaining < 30 Then
                TimeRemaining = 35
            End If
        End If

        CaseWasInOpener = CaseInOpener

        ' The check runs before the decrement, so the screen exits on the tick after the count
        ' reaches zero or below.
        If TimeRemaining <= 0 Then
            TimeRemaining = ScreenTimeOut ' Reset Timer for next Screen
            tmrTimeout.Enabled = False
            GotoFormCard()
            Exit Sub
        End If

        ' Interval is in milliseconds, so a 1000 ms timer subtracts 1 second per tick.
        TimeRemaining -= (tmrTimeout.Interval / 1000)

    End Sub

    Private Sub BtnPaynow_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub


    Public Sub PlayerStateCheck()
        Select Case Player.playState
            ' This only sets a flag; tmrVideoRepeat_Tick does the actual restart.
            Case WMPPlayState.wmppsStopped : VideoPlayAgain = True
            Case WMPPlayState.wmppsPaused
            Case WMPPlayState.wmppsPlaying
            Case WMPPlayState.wmppsMediaEnded : VideoPlayAgain = True
            Case Else
        End Select
    End Sub


    Private Sub tmrVideoRepeat_Tick(sender As Object, e As EventArgs) Handles tmrVideoRepeat.Tick
        If Active Then
            PlayerStateCheck()
            If VideoPlayContinuous = True Then
                If VideoPlayAgain = True Then
                    ' Clearing the flag before replaying means each detected stop causes one
                    ' restart.
                    VideoPlayAgain = False
                    Player.settings.mute = True
                    Player.Ctlcontrols.play()
                End If
            End If
        End If
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub FrmCaseOpener_Load(sender As Object, e As EventArgs) Handles Me.Load
        If FlagFullScreen = True Then
            If Opt.Options.DisplayMouse = False Then
                Cursor.Hide()
            End If
            FullScreen(Me)
        End If

    End Sub
End Class
