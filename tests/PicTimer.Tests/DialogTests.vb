''' <summary>
''' Checks the two modal windows opened from the main window: the code window, whose text is built
''' from the values shown, and the About box. Code opens the code window through WithDialog and
''' keeps its text. It also checks that Copy puts that same text on the clipboard and that Exit
''' hides the window, so each call returns what the window showed.
''' </summary>
Public Class DialogTests
    Inherits MainWindow

    Private Shared Function Code(Main As PicTimer.formMain) As String
        Dim Text As String = Nothing
        WithDialog(AddressOf Main.lnkCode.PerformClick,
                   Sub(Dialog)
                       Dim Window = DirectCast(Dialog, PicTimer.formCode)
                       Text = Window.txtCode.Text
                       Window.btnCopy.PerformClick()
                       Assert.Equal(Text, Clipboard.GetText())
                       Window.btnExit.PerformClick()
                       Assert.False(Window.Visible)
                   End Sub)
        Return Text
    End Function

    <Fact>
    Public Sub CodeWindowWritesTheSetupForTheValuesShown()
        Dim Main = Open()
        Calculate(Main, "4", "1")
        Dim Text = Code(Main)
        Assert.Contains("// Fosc           :4MHz", Text)
        Assert.Contains("// Interrupt time :1" & Sep & "0000mS", Text)
        Assert.Contains("Prescaler assigned to Timer0 (1=Watchdog Timer)", Text)
        ' At 1:4 the prescaler bits are 001 with bit 3 clear, the prescaler on Timer0; INTCON has
        ' bits 7 and 5 set.
        Assert.Contains("OPTION=0b00000001;", Text)
        Assert.Contains("INTCON=0b10100000;", Text)
        ' The corrected line gives 8, two more than the preload 6, and stays commented out; only
        ' the last line sets TMR0.
        Assert.Contains("// TMR0=8; // corrected value", Text)
        Assert.EndsWith("TMR0=6; // without correction", Text)

        ' Index 0 turns the prescaler off: bit 3 of OPTION is set, assigning it to the Watchdog
        ' Timer, and no corrected line is written.
        Main.cmbPS.SelectedIndex = 0
        Main.txtTMR0Val.Value = 254
        Text = Code(Main)
        Assert.Contains("Prescaler assigned to Watchdog Timer (0=Timer0)", Text)
        Assert.Contains("OPTION=0b00001000;", Text)
        Assert.DoesNotContain("// TMR0=", Text)
        Assert.EndsWith(vbLf & "TMR0=254;", Text)
    End Sub

    <Fact>
    Public Sub AboutShowsNameVersionAndTranslatorAndClosesOnAClick()
        Dim Main = Open()
        WithDialog(AddressOf Main.menuAbout.PerformClick,
                   Sub(Dialog)
                       Dim About = DirectCast(Dialog, PicTimer.formAbout)
                       Assert.Equal("PicTimer", About.lblTitle.Text)
                       Assert.Equal("1.0.0", About.lblVer.Text)
                       Assert.Equal("[Default language]", About.lblTranslationBy.Text)
                       ' A click on the translator label closes the About box itself, before
                       ' WithDialog would close it.
                       Raise(About.lblTranslationBy, "OnClick", EventArgs.Empty)
                       Assert.False(About.Visible)
                   End Sub)
    End Sub
End Class
