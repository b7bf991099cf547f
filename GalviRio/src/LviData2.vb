''' <summary>
''' Holds the scan state for one barcode: both times start at construction, Mediatype starts at -1,
''' Bardir stays 0, and every flag starts False.
''' </summary>
Friend Class LviData2
    Public Scantime As Date
    Public Firstscan As Date
    Public Bardir As Integer
    Public Mediatype As Integer = -1
    Public Resensitized As Boolean = False
    Public CheckedIn As Boolean = False
    Public GotInfo As Boolean = False
    Public Bar As String
    Public HasError As Boolean = False
    Public Done As Boolean = False
    Public Dead As Boolean = False

    Public Sub New(ByVal B As String)
        Bar = B
        ' Now is read separately for each field, so Scantime and Firstscan can differ by a tick.
        Scantime = Now
        Firstscan = Now
        Mediatype = -1
        Resensitized = False
        GotInfo = False
        HasError = False
        CheckedIn = False
        Done = False
        Dead = False
    End Sub
End Class
