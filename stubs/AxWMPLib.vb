' Stand-in for the Windows Media Player ActiveX control (AxWMPLib / WMPLib interop), which needs
' Windows and COM. It keeps what the forms set, plays nothing, and reports the play state the
' forms asked for: Playing after play, Paused after pause, Stopped after stop.
Namespace Global.WMPLib
    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsMediaEnded = 8
    End Enum
End Namespace

Namespace Global.AxWMPLib
    Public Class _WMPOCXEvents_ClickEvent
        Public nButton As Short, nShiftState As Short, fX As Integer, fY As Integer
        Public Sub New(button As Short, shiftState As Short, x As Integer, y As Integer)
            nButton = button : nShiftState = shiftState : fX = x : fY = y
        End Sub
    End Class

    Public Class _WMPOCXEvents_DoubleClickEvent
        Inherits _WMPOCXEvents_ClickEvent
        Public Sub New(button As Short, shiftState As Short, x As Integer, y As Integer)
            MyBase.New(button, shiftState, x, y)
        End Sub
    End Class

    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer
        Public Sub New(state As Integer)
            newState = state
        End Sub
    End Class

    Public Class PlayerSettings
        Public Property mute As Boolean
    End Class

    Public Class PlayerControls
        Private ReadOnly Owner As AxWindowsMediaPlayer
        Friend Sub New(player As AxWindowsMediaPlayer)
            Owner = player
        End Sub
        Public Sub play()
            Owner.ChangeState(WMPLib.WMPPlayState.wmppsPlaying)
        End Sub
        Public Sub pause()
            Owner.ChangeState(WMPLib.WMPPlayState.wmppsPaused)
        End Sub
        Public Sub [stop]()
            Owner.ChangeState(WMPLib.WMPPlayState.wmppsStopped)
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Public Event ClickEvent(ByVal sender As Object, ByVal e As _WMPOCXEvents_ClickEvent)
        Public Event DoubleClickEvent(ByVal sender As Object, ByVal e As _WMPOCXEvents_DoubleClickEvent)
        Public Event PlayStateChange(ByVal sender As Object, ByVal e As _WMPOCXEvents_PlayStateChangeEvent)

        Public Property OcxState As System.Windows.Forms.AxHost.State
        ''' <summary>
        ''' Setting URL here only stores the text, while the real control, which has autoStart on by
        ''' default, starts playing the new media.
        ''' </summary>
        Public Property URL As String = ""
        Public Property fullScreen As Boolean
        Public ReadOnly Property settings As New PlayerSettings
        Public ReadOnly Property Ctlcontrols As PlayerControls
        Public ReadOnly Property playState As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsUndefined

        Public Sub New()
            Ctlcontrols = New PlayerControls(Me)
            BackColor = System.Drawing.Color.Black
        End Sub

        ''' <summary>
        ''' Only play, pause and stop reach this, so this stub never reports wmppsMediaEnded, unlike
        ''' the real control, which raises it when the media finishes.
        ''' </summary>
        Friend Sub ChangeState(state As WMPLib.WMPPlayState)
            If _playState = state Then Return
            _playState = state
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(state))
        End Sub

        Protected Overrides Sub OnMouseClick(e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseClick(e)
            RaiseEvent ClickEvent(Me, New _WMPOCXEvents_ClickEvent(1, 0, e.X, e.Y))
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            RaiseEvent DoubleClickEvent(Me, New _WMPOCXEvents_DoubleClickEvent(1, 0, e.X, e.Y))
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
