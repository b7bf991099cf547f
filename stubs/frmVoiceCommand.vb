''' <summary>
''' Stand-in for the speech recognizer behind the spoken commands ("Done") of the checkout and
''' receipt screens. None is installed here, so no command is ever heard and GetVoiceCommand
''' returns "". It is Shared because the sound threads of Language call it too.
''' </summary>
Public Class frmVoiceCommand
    Public Shared Function GetVoiceCommand() As String
        Return ""
    End Function
End Class
