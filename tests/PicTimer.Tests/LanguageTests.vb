''' <summary>
''' Checks switching languages from the menu: a good file translates the labels, moves the check
''' mark and is written to settings.xml when the window closes. A malformed file is refused with an
''' error. The previous language then stays in force in the labels, the menu checks, the code
''' window, the About box, the saved setting and at the next start.
''' </summary>
Public Class LanguageTests
    Inherits MainWindow

    <Fact>
    Public Sub ChoosingALanguageTranslatesChecksAndStoresIt()
        MakeTestLanguage()
        Dim Main = Open()
        Assert.Equal("Xtal Freq", Main.lblFosc.Text)
        LanguageItem(Main, "Test").PerformClick()
        Assert.Equal("Quarzo", Main.lblFosc.Text)
        Assert.Equal("Calcola", Main.btnCalulate.Text)
        Assert.True(LanguageItem(Main, "Test").Checked)
        Assert.False(LanguageItem(Main, "English").Checked)
        ' Closing writes settings.xml, so the file is read only after Close.
        Main.Close()
        Assert.Contains("<language>test.lang</language>", IO.File.ReadAllText(IO.Path.Combine(Dir, "settings.xml")))
    End Sub

    <Fact>
    Public Sub ABrokenLanguageFileLeavesThePreviousLanguage()
        MakeTestLanguage()
        ' The unclosed tags make this file fail to parse.
        Make(IO.Path.Combine("language", "broken.lang"), "<language><err>")
        Dim Main = Open()
        LanguageItem(Main, "Test").PerformClick()
        Assert.Equal("Error|Language file corrupted or not valid: broken.lang", Message(AddressOf LanguageItem(Main, "Broken").PerformClick))
        Assert.Equal("Quarzo", Main.lblFosc.Text)
        Assert.True(LanguageItem(Main, "Test").Checked)
        Assert.False(LanguageItem(Main, "Broken").Checked)
        ' A refused language leaves the calculation working: 6 is still the 1:4 preload.
        Calculate(Main, "4", "1")
        Assert.Equal(6, Main.DG1.Item(1, 2).Value)
        WithDialog(AddressOf Main.lnkCode.PerformClick, Sub(Dialog) Assert.StartsWith("// Generato da", DirectCast(Dialog, PicTimer.formCode).txtCode.Text))
        WithDialog(AddressOf Main.menuAbout.PerformClick, Sub(Dialog) Assert.Equal("Tradotto da Test", DirectCast(Dialog, PicTimer.formAbout).lblTranslationBy.Text))
        Main.Close()
        Assert.Contains("<language>test.lang</language>", IO.File.ReadAllText(IO.Path.Combine(Dir, "settings.xml")))
        ' Stored as the language, the same file leaves the language held before at the next start.
        Make("settings.xml", "<settings><language>broken.lang</language></settings>")
        ' Main now holds the second window, so the next line checks that fresh window.
        Assert.Equal("Error|Language file corrupted or not valid: broken.lang", Message(Sub() Main = Open()))
        Assert.Equal("Quarzo", Main.lblFosc.Text)
    End Sub
End Class
