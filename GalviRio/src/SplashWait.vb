''' <summary>
''' "Please wait" box shown while the options are saved or a report is built. Progress moves the
''' bar to step of total and repaints at once, because the caller keeps the UI thread busy.
''' </summary>
Public Class SplashWait
    Public Sub Progress(ByVal i As Integer, ByVal n As Integer)
        If n <= 0 Then Return
        ProgressBar1.Maximum = n
        ProgressBar1.Value = Math.Max(0, Math.Min(i, n))
        Me.Refresh()
    End Sub
End Class
