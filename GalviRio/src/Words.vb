''' <summary>
''' Media type names as indices into Language.Mess, so statistics show them in the current
''' language. Toy to CDRom have no slot of their own among the defaults and use the free slots 73
''' to 78, which Language.LoadDefault fills.
''' </summary>
Public Enum Words
    Book = 28
    magazine = 29
    Cassette = 31
    Movie = 32
    CD = 33
    toy = 73
    Passes = 74
    LaunchPass = 75
    Kit = 76
    ILLItem = 77
    CDRom = 78
End Enum
