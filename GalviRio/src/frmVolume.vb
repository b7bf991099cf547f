''' <summary>
''' Shows a volume popup whose marker rectangle sits along a vertical line, and the marker's height
''' gives the volume as a percentage of the line's length. start places and reveals the form, and a
''' click sets a new level. Each timer tick advances the shared showtime count, and once it passes
''' FADE_AWAY the form fades and then hides.
''' </summary>
Public Class frmVolume

#Region "General"
    Dim showtime As Double = 0
    Const FADE_AWAY As Integer = 35

    Public Sub start(ByVal x As Integer, ByVal y As Integer)
        Me.Location = New System.Drawing.Point(x, y - Me.Height)
        showtime = 0
        TmrDisappear.Enabled = True
        Me.Opacity = 1
        Dim v As Double = Language.CurrentVolume
        Dim ymin As Double = LineShape1.Y1
        Dim ymax As Double = LineShape1.Y2
        ' Y2 is the 0% end and Y1 the 100% end; with Y1=10, Y2=110 and volume 25 the marker goes
        ' to 85.
        Dim y1 As Double = ymax - (v * (ymax - ymin) / 100.0)
        RectangleShape2.Location = New System.Drawing.Point(RectangleShape2.Location.X, CInt(y1))
        Me.Show()
        Me.BringToFront()
    End Sub

#End Region
#Region "Timers"


    Private Sub TmrDisappear_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrDisappear.Tick
        showtime += 1
        If showtime > FADE_AWAY Then
            Me.Opacity -= 0.1
            If Me.Opacity <= 0 Then
                Me.Hide()
            End If
        End If
    End Sub

#End Region

    Private Sub frmVolume_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        Dim ymin As Double = LineShape1.Y1
        Dim ymax As Double = LineShape1.Y2

        Dim y As Double = e.Y
        If y > ymax Then y = ymax
        If y < ymin Then y = ymin
        Dim v As Double = 0
        v = (ymax - y) * 100 / (ymax - ymin)
        If v > Opt.Options.VolumeMaximum Then v = Opt.Options.VolumeMaximum
        ' Recomputed from the capped volume so the marker stops at the maximum rather than where
        ' the click landed.
        y = ymax - (v * (ymax - ymin) / 100.0)
        Language.SetVolume(CInt(v))
        Dim x As Double = 0
        x = RectangleShape2.Location.Y

        RectangleShape2.Location = New System.Drawing.Point(RectangleShape2.Location.X, CInt(y))
        showtime = FADE_AWAY - 5
        Me.Opacity = 1
    End Sub
End Class
