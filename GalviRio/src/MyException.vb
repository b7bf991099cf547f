Friend Class MyException
    Inherits Exception

    ''' <summary>
    ''' The text is not passed to the base, so Message stays Exception's default.
    ''' </summary>
    Public Sub New(ByVal str As String)
    End Sub

End Class
