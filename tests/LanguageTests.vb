Imports DraviRix.My

Public Class LanguageTests

    <Fact>
    Public Sub OpeningOptionsSavesTheShownLanguagesFileName()
        Ui.Run(Sub()
                   ' An empty setting means no language has been chosen. Showing Options then
                   ' selects English and writes its file name "eng" back to the setting.
                   MySettings.Default.Language = ""
                   MyProject.Forms.Opzioni = Nothing
                   MyProject.Forms.Opzioni.Show()
                   Assert.Equal("English", MyProject.Forms.Opzioni.cmb_Language.Text)
                   Assert.Equal("eng", MySettings.Default.Language)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheSavedLanguageIsReadBackAndAnUnknownOneIsLeftQuietly()
        Ui.Run(Sub()
                   Dim Message As Boolean = False
                   Using Watch As IDisposable = Ui.WhenModalOpens("Error", Sub(Box)
                                                                               Message = True
                                                                               Box.Close()
                                                                           End Sub)
                       MySettings.Default.Language = ""
                       ' Clearing the shown-language field makes the null check below depend only
                       ' on this load.
                       DraviRix.languages.var_lingua_linguavisualizzata = Nothing
                       DraviRix.languages.load_language()
                       ' If load_language had shown an Error box, the watch would close it and set
                       ' Message. DoEvents lets a pending tick run before the checks.
                       Application.DoEvents()
                       Assert.Null(DraviRix.languages.var_lingua_linguavisualizzata)
                       Assert.False(Message)

                       ' The saved "eng" is read back as the display name "English".
                       MySettings.Default.Language = "eng"
                       DraviRix.languages.load_language()
                       Assert.Equal("English", DraviRix.languages.var_lingua_linguavisualizzata)
                   End Using
               End Sub)
    End Sub

End Class
