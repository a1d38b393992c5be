''' <summary>
''' Checks the window's state right after it opens, and what Exit and a malformed settings file do.
''' Each test writes its files before Open, because the settings and language written beforehand
''' already show once the window is up.
''' </summary>
Public Class StartTests
    Inherits MainWindow

    <Fact>
    Public Sub LoadingFillsTheWindowInTheStoredLanguage()
        MakeTestLanguage()
        Make("settings.xml", "<settings><language>test.lang</language></settings>")
        Dim Main = Open()
        ' The prescaler list holds nine Short values, the powers of two from 1 to 256, with the
        ' first chosen.
        Assert.Equal({1, 2, 4, 8, 16, 32, 64, 128, 256}, Main.cmbPS.Items.Cast(Of Short).Select(Function(v) CInt(v)))
        Assert.Equal(0, Main.cmbPS.SelectedIndex)
        Assert.Equal("PicTimer 1.0.0", Main.Text)
        Assert.Equal("Quarzo", Main.lblFosc.Text)
        ' test.lang has no entry for this label, so it stays in English.
        Assert.Equal("Time wanted", Main.lblTimeWanted.Text)
        Assert.Equal("Calcola", Main.btnCalulate.Text)
        ' One translated text serves both the grid's first column and the prescaler label.
        Assert.Equal("Divisore", Main.DG1.Columns(0).HeaderText)
        Assert.Equal("Divisore", Main.lblPS.Text)
        Assert.Equal("Lingua", Main.menuLanguage.Text)
        Assert.Equal("Esci", Main.menuEsci.Text)
        ' The code link stays hidden until a calculation has run.
        Assert.False(Main.lnkCode.Visible)
        ' One item per language file, sorted here so the menu's own order is not checked.
        Assert.Equal({"English", "Test"}, Main.menuLanguage.DropDownItems.Cast(Of ToolStripMenuItem).Select(Function(i) i.Text).OrderBy(Function(t) t))
        Assert.True(LanguageItem(Main, "Test").Checked)
        Assert.False(LanguageItem(Main, "English").Checked)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindowAndSavesTheSettings()
        Dim Main = Open()
        Main.menuEsci.PerformClick()
        Assert.True(Main.IsDisposed)
        ' Exit saves the language in force, english.lang when none was chosen.
        Assert.Contains("<language>english.lang</language>", IO.File.ReadAllText(IO.Path.Combine(Dir, "settings.xml")))
    End Sub

    <Fact>
    Public Sub SettingsThatAreNotValidXmlLoadAsNothing()
        Make("settings.xml", "<settings><language>")
        ' Malformed XML makes Load return Nothing rather than throw.
        Assert.Null(New PicTimer.settings().Load(IO.Path.Combine(Dir, "settings.xml")))
        ' The window still opens, with the default settings.
        Assert.True(LanguageItem(Open(), "English").Checked)
    End Sub
End Class
