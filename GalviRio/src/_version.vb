''' <summary>
''' Declares an empty class with no members, state or behaviour.
''' </summary>
Public Class _version

End Class
