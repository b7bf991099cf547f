''' <summary>
''' A control with a parameterless CheckedChanged event and two private Boolean flags that both
''' start False. Clicks on Button1 and resizes of the control are wired to handlers.
''' </summary>
Public Class SoundButton
    Public Event CheckedChanged()
    Private DontTriggerEvent As Boolean = False
    Private SoundOnOff As Boolean = False
#Region "Properties"
    Public Property SoundOn() As Boolean
        Get
            ' Nothing converts to the Boolean default here, so callers always read False.
            Return Nothing
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property
#End Region

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub

    Private Sub CheckButton_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub
End Class
