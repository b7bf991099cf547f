' Holds program-wide values and helpers: a logging pass-through to FrmNetSip2, the display name of
' the configured ILS, the scanner port, and the Libraries enumeration. The Library field selects
' the site, and other modules compare it, for example against Pelvetra, to apply site-specific
' parsing and pricing.
Imports Microsoft.Win32

Module Master

    ''' <summary>
    ''' Only forwards to FrmNetSip2.LogEvent, so event types and storage are decided there.
    ''' </summary>
    Sub LogEvent(ByVal e As FrmNetSip2.Eventtypes, ByVal a As String)
        FrmNetSip2.LogEvent(e, a)
    End Sub

    Public DLPsupport As Boolean = False

    ''' <summary>
    ''' Default serial port for the scanner until another setting replaces it.
    ''' </summary>
    Public ScannerPortName As String = "COM1"

    Public UnitName As String = ""


    ''' <summary>
    ''' Maps the configured ILS type to a display name. Innovative is shown as "Millennium", and
    ''' WorldShare gains a space. A type with no case here returns an empty string.
    ''' </summary>
    Function ILSname() As String

        Dim ils As String = ""

        Select Case Opt.Options.ILS

            Case Opt.Options.ILStypes.Atriuum
                ils = "Atriuum"

            Case Opt.Options.ILStypes.AGentVERSO
                ils = "AGentVERSO"

            Case Opt.Options.ILStypes.Aleph500
                ils = "Aleph500"

            Case Opt.Options.ILStypes.Innovative
                ils = "Millennium"

            Case Opt.Options.ILStypes.Koha
                ils = "Koha"

            Case Opt.Options.ILStypes.None
                ils = "None"

            Case Opt.Options.ILStypes.Polaris
                ils = "Polaris"

            Case Opt.Options.ILStypes.Sierra
                ils = "Sierra"

            Case Opt.Options.ILStypes.SIP2
                ils = "SIP2"

            Case Opt.Options.ILStypes.SirsiHorizon
                ils = "Horizon"

            Case Opt.Options.ILStypes.SirsiUnicorn
                ils = "Unicorn"

            Case Opt.Options.ILStypes.TLC
                ils = "TLC"

            Case Opt.Options.ILStypes.Voyager
                ils = "Voyager"

            Case Opt.Options.ILStypes.WorldShare
                ils = "World Share"

        End Select


        Return ils
    End Function

    ''' <summary>
    ''' Values are fixed integers, so the numbers must stay stable wherever they are stored or
    ''' compared.
    ''' </summary>
    Public Enum Libraries
        NotSet = 0
        Lied = 1
        Telvavia = 2
        Weldenia = 3
        SolneTra = 4
        Bramevio = 5
        Braridex = 6
        PelteVia = 7
        Solvifen = 8
        Dalverex = 9
        Ixrarex = 10
        Pelvetra = 11
        Zalsatec = 12
        Flathead = 13
        PelteVik = 14
        Galvonor = 15
        Fenrefen = 16
        Dratator = 17
        Dalnetra = 18
        DemoLib = 19
        PeldaRa = 20
        TELMERIO = 21
        DordaVan = 22
        VellaNor = 23
        LorraVel = 24
        Valmebex = 25
        Selvonia = 26
        RenlaRa = 27
        Tormefen = 28
        Zensadex = 29
        MelveTro = 30
        RalvoTro = 31
        VelmeZoBraridex = 32
        VelmeZoLanvozo = 33
        Bitterroot = 34
        WestGarderio = 35
        ' The card-parsing rules name the two VelmeZo units by their university's name.
        SynevelUnivBraridex = VelmeZoBraridex
        SynevelUnivLanvozo = VelmeZoLanvozo
    End Enum

    ''' <summary>
    ''' Stays NotSet until assigned, so no site-specific branch runs by default.
    ''' </summary>
    Public Library As Libraries = Libraries.NotSet

End Module
