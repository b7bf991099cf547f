''' <summary>
''' Stand-in for the computer's master volume (the Windows sound mixer), which is not reached
''' from here: SetVolume changes nothing. Language.CurrentVolume is what the screens show.
''' </summary>
Public Class MSound
    Public Sub SetVolume(ByVal volume As Integer)
    End Sub
End Class
