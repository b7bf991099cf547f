Option Explicit On
Option Strict On

''' <summary>
''' Models a tag whose memory is held as a string with one character per byte. ModelToMem and
''' MemToModel convert between that string and the fields.
''' </summary>
Public Class RFIDtag

    Private Mem As String
    Public ErrorFlag As Boolean
    Public UID As String

    Public Enum CheckOutStatus As Integer
        No = 0
        Yes = 1
        Unknown = 2
    End Enum

    Public Enum UsageTypes As Integer
        Aquisition = &H0
        ForCirculation = &H1
        NotForCirculation = &H2
        Discard = &H7
        PatronCard = &H8
    End Enum

    Public Const AFI_not_read As Integer = -1
    Public AFI As Integer   ' Application family identifier
    Public CheckedOut As CheckOutStatus   ' When we see this book added to a patron's stack on a shelf
    Public Programmed As Boolean    ' item has been programmed.
    Public Blank As Boolean       ' tag is an unprogrammed blank
    Public MemByte() As Byte = New Byte(100) {}  ' each of the bytes in memory
    Public Version As Integer = 1   ' Version 
    Public TypeOfUsage As UsageTypes = UsageTypes.ForCirculation
    Public PartsInItem As Integer = 1
    Public PartNumber As Integer = 1
    Public PrimaryItemID As String = ""
    Public CRCtext As String = ""   ' for display purposes
    Public CRCinteger As Integer = 0  ' for raw CRC data purposes
    Public CountryOfLibrary As String = "US"
    Public OwnerLibrary As String

    Public Sub ModelToMem()    ' copy model data to memory data
        ' Usage type goes in the high nibble and Version in the low nibble. ForCirculation with
        ' version 1 gives 16+1 = 17. Both values must stay below 16.
        Mid$(Mem, 1, 1) = Chr(CInt(TypeOfUsage) * 16 + Version)
        Mid$(Mem, 2, 1) = Chr(PartsInItem)
        Mid$(Mem, 3, 1) = Chr(PartNumber)
        For i As Integer = 0 To 15
            ' A Mid$ assignment replaces only as many characters as the replacement holds. Each
            ' pass therefore clears one position, so positions 4–19 become NUL padding for the ID.
            Mid$(Mem, 4 + i, 16) = Chr(0)
        Next
        ' A Mid$ assignment never changes the string's length. An ID longer than 16 characters is
        ' overwritten by the later writes, so their order matters.
        Mid$(Mem, 4, Integer.MaxValue) = PrimaryItemID
        Mid$(Mem, 20, 2) = "XX"   ' for CRC value
        Mid$(Mem, 22, Integer.MaxValue) = CountryOfLibrary
        ' The owner name is cut off at the end of Mem. With 34 characters, at most 11 fit.
        Mid$(Mem, 24, Integer.MaxValue) = OwnerLibrary   ' Owner Library shortname
    End Sub

    Public Sub MemToModel()
        Version = Asc(Mid$(Mem, 1, 1)) And &HF
        ' Example: 17 And &HF0 = 16, and 16 / 16 = 1, which is ForCirculation.
        TypeOfUsage = CType(((Asc(Mid$(Mem, 1, 1)) And &HF0) / 16), UsageTypes)
        PartsInItem = Asc(Mid$(Mem, 2, 1))
        PartNumber = Asc(Mid$(Mem, 3, 1))
        ' Mem may hold at most 101 characters, and each character code must fit in a byte or CByte
        ' throws.
        For addr As Integer = 1 To Mem.Length
            MemByte(addr - 1) = CByte(Asc(Mid$(Mem, addr, 1)))
        Next
        Dim ByteValue As String = ""
        Dim sum As Long
        PrimaryItemID = ""
        ' When byte 12 is zero, bytes 13–19 are read as one big-endian number. For example, bytes
        ' 0,0,0,0,0,1,2 give 1*256+2 = 258.
        If MemByte(12) = 0 Then
            For i As Integer = 0 To 6   ' id is 3 bytes longer than 7. all the higher order bytes are 0
                Dim digit As Long
                Dim weight As Long
                digit = MemByte(i + 13)
                weight = CLng(256 ^ (6 - i))
                sum += (digit * weight)
            Next
        Else   ' pad 3 higher order bytes and use data from 4 lower bytes
            sum = CLng(sum + (CLng(MemByte(13)) * 256 ^ 5))
            sum = CLng(sum + (CLng(MemByte(12)) * 256 ^ 4))
            sum = CLng(sum + (CLng(MemByte(19)) * 256 ^ 3))
            sum = CLng(sum + (CLng(MemByte(18)) * 256 ^ 2)) ' hi order byte -> lo order byte
            sum = CLng(sum + (CLng(MemByte(17)) * 256 ^ 1))
            sum = CLng(sum + (CLng(MemByte(16)) * 256 ^ 0))
        End If
        PrimaryItemID = sum.ToString
        ' A text ID, as ModelToMem writes it, fills bytes 3-18 up to the first NUL.
        If MemByte(3) <> 0 Then PrimaryItemID = Mid$(Mem, 4, 16).Split(Chr(0))(0)
        ' scan for end of string
        CountryOfLibrary = ""
        ' Reads at most two characters and stops early at NUL or CR.
        For i As Integer = 0 To 1
            ByteValue = Mid$(Mem, 22 + i, 1)
            If ByteValue = vbNullChar Or ByteValue = Chr(13) Then
                Exit For   ' bad char in input, exit at that point
            End If
            CountryOfLibrary = CountryOfLibrary & ByteValue
        Next
        OwnerLibrary = ""
        For i As Integer = 0 To 10
            ByteValue = Mid$(Mem, 24 + i, 1)
            If ByteValue = vbNullChar Or ByteValue = Chr(13) Then
                Exit For   ' bad char in input, exit at that point
            End If
            OwnerLibrary = OwnerLibrary & ByteValue
        Next
    End Sub

    Public Property Memory() As String
        Get
            Return Mem
        End Get
        Set(ByVal value As String)
            Mem = value
        End Set
    End Property

    Public Sub New()
        ErrorFlag = True
        AFI = AFI_not_read
        CheckedOut = CheckOutStatus.Unknown
        Programmed = False
        Blank = True
        ' ModelToMem writes by position and relies on these 34 characters already existing. The
        ' Memory setter does not check the length of a replacement string.
        For i As Integer = 1 To 34   ' size of mem, bytes 0-33
            Mem += Chr(0)
        Next
    End Sub

End Class
