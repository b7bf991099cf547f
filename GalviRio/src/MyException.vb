Friend Class MyException
    Inherits Exception

    ''' <summary>
    ''' The text is passed to the base and becomes the exception's Message.
    ''' </summary>
    Public Sub New(ByVal str As String)
        MyBase.New(str)
    End Sub

End Class
