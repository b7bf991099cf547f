' Stand-in for System.Management (WMI), which Mono does not implement (its Get throws
' NotImplementedException). It stands for this machine's firmware: when the environment variable
' GALVIRIO_SERIAL is set, Win32_ComputerSystemProduct answers one row whose IdentifyingNumber is
' its value (the unit's serial, from which the program picks its site); every other query, and
' this one when it is unset, answers no rows, so the program names the unit "Unregistered".
Namespace Global.System.Management
    Public Class ManagementException
        Inherits SystemException
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Friend Sub New(name As String, value As Object)
            Properties(name) = value
        End Sub
        Default Public ReadOnly Property Item(name As String) As Object
            Get
                If Not Properties.ContainsKey(name) Then Throw New ManagementException("Not found: " & name)
                Return Properties(name)
            End Get
        End Property
    End Class

    Public Class ManagementObjectCollection
        Inherits Collections.ObjectModel.ReadOnlyCollection(Of ManagementObject)
        Public Sub New(rows As IList(Of ManagementObject))
            MyBase.New(rows)
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly Query As String

        Public Sub New(queryString As String)
            Query = queryString
        End Sub

        Public Sub New(scope As String, queryString As String)
            Me.New(queryString)
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim rows As New List(Of ManagementObject)
            Dim serial = Environment.GetEnvironmentVariable("GALVIRIO_SERIAL")
            If serial <> "" AndAlso Query.EndsWith(" FROM Win32_ComputerSystemProduct", StringComparison.OrdinalIgnoreCase) Then
                rows.Add(New ManagementObject("IdentifyingNumber", serial))
            End If
            Return New ManagementObjectCollection(rows)
        End Function
    End Class
End Namespace
