''' <summary>
''' Screen languages: Language.ini as the first run copies it from FactoryMedia into the data folder,
''' the Other Languages screen (frmLanguage) and LoadLanguage's fall-back to the English texts.
''' </summary>
Public Class LanguageTests

    ''' <summary>The first run's copy of the program's FactoryMedia folder into the data folder.</summary>
    Private Shared Sub FirstRunCopy()
        Using startup As New GalviRio.FrmStartup
            startup.MigrateFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FactoryMedia") & "/")
        End Using
    End Sub

    <Fact>
    Public Sub A_language_tile_shows_its_texts_from_the_shipped_file_and_they_stay()
        Settings(FreePort())
        GalviRio.Opt.Patron.Options.CheckInButtonMain = False
        FirstRunCopy()
        Forms.frmCard.Start()
        Tap(Forms.frmCard.btnOtherLang.lblBig)
        Assert.True(Forms.frmLanguage.Visible)
        Tap(Forms.frmLanguage.LangButton3.lblBig)
        Assert.True(Forms.frmCard.Visible)
        Pump(Function() False, 3)
        Assert.Equal("SP", GalviRio.Language.LangID)
        Assert.Equal("¡Bienvenido a la estación de autopréstamo!", GalviRio.Language.Mess(2))
        Assert.Equal(GalviRio.Language.Mess(2), Forms.frmCard.lblPrompt.Text)
    End Sub

    <Fact>
    Public Sub A_text_the_file_does_not_give_stays_English()
        Settings(FreePort())
        FirstRunCopy()
        GalviRio.Language.LoadLanguage("French")
        Assert.Equal("Bienvenue à la borne de prêt libre-service !", GalviRio.Language.Mess(2))
        Assert.Equal("Would you like a receipt?", GalviRio.Language.Mess(45))
    End Sub
End Class
