' Holds a one-field line-item class and a private module string.
Option Strict Off
Option Explicit On
Module modTransaction
    Public Class LineItem
        Public Description As String = ""
    End Class
    Private CurrentTraction As String
End Module
