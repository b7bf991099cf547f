''' <summary>
''' Holds one item's state, keyed by the string given to New, with two scan timestamps and status
''' flags.
''' </summary>
Class LviData4
    Public Scantime As Date
    Public Firstscan As Date
    ''' <summary>
    ''' The constructor never sets this, so it starts at 0.
    ''' </summary>
    Public Bardir As Integer
    Public Mediatype As Integer = -1
    Public Resensitized As Boolean = False
    Public CheckedIn As Boolean = False
    Public GotInfo As Boolean = False
    Public Bar As String
    Public HasError As Boolean = False
    Public Done As Boolean = False
    Public Dead As Boolean = False
    Public Sub New(B As String)
        Bar = B

        ' Now is read twice, so Scantime and Firstscan can differ slightly.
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
