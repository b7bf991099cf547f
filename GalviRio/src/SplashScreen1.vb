''' <summary>
''' Plain splash shown by FrmTestCard's (unwired) Button25.
''' </summary>
Public Class SplashScreen1
End Class
