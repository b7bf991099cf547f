Imports GalviRio.Opt

''' <summary>
''' The settings file rules Options.Load and Options.Save rest on (IniFile): a missing file gives the
''' defaults, keys match whatever their case or spacing, and a saved key replaces the one it read.
''' </summary>
Public Class SettingsTests
    Implements IDisposable

    Private ReadOnly Data As String = Path.Combine(Path.GetTempPath(), "opts-" & Guid.NewGuid().ToString("N")) & "/"

    Public Sub New()
        Directory.CreateDirectory(Data)
        GalviRio.modGlobals.DataFolder = Data
        GalviRio.modGlobals.IniFilename = Data & "GalviRio.ini"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Data, True)
    End Sub

    <Fact>
    Public Sub Missing_file_gives_the_defaults_and_keys_are_read_and_written_in_any_case_or_spacing()
        Options.StartupFullscreen = False
        Options.BarcodeMinLength = 0
        Options.Load()
        Assert.True(Options.StartupFullscreen)
        Assert.Equal(10, Options.BarcodeMinLength)
        Assert.Equal(80, Options.EmailPort)

        File.WriteAllText(Data & "GalviRio.ini", "[display]" & vbCrLf & " STARTUPFULLSCREEN = False" & vbCrLf & "[Database]" & vbCrLf & "ipaddress=10.0.0.9" & vbCrLf)
        Options.Load()
        Assert.False(Options.StartupFullscreen)
        Assert.Equal("10.0.0.9", Options.IPaddress)

        Options.Save()
        Dim lines = File.ReadAllLines(Data & "GalviRio.ini")
        Assert.Single(lines, Function(l) l.ToUpper.Contains("STARTUPFULLSCREEN"))
        Assert.Single(lines, Function(l) l.ToUpper.Contains("IPADDRESS"))
        Options.StartupFullscreen = True
        Options.Load()
        Assert.False(Options.StartupFullscreen)
    End Sub
End Class
