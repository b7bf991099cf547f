''' <summary>
''' The computer's master volume. This machine's sound mixer is not reached from here, so
''' SetVolume only keeps the level asked for (0 to 100); Language.CurrentVolume is what the
''' screens show.
''' </summary>
Public Class MSound
    Public Shared Level As Integer = 100

    Public Sub SetVolume(ByVal volume As Integer)
        Level = Math.Max(0, Math.Min(100, volume))
    End Sub
End Class
