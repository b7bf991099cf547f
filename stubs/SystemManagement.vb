' Stand-in for System.Management (WMI), which Mono does not implement (its Get throws
' NotImplementedException). This machine has no WMI to ask, so every query answers no rows:
' the program then finds no serial and names the unit "Unregistered", as its own code says.
Namespace Global.System.Management
    Public Class ManagementException
        Inherits SystemException
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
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
        Private ReadOnly Scope As String
        Private ReadOnly Query As String

        Public Sub New(queryString As String)
            Me.New("root\CIMV2", queryString)
        End Sub

        Public Sub New(scope As String, queryString As String)
            Me.Scope = scope
            Query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Return New ManagementObjectCollection(New List(Of ManagementObject))
        End Function
    End Class
End Namespace
