''' <summary>
''' Opens the main window as the program does, and after each test closes what is still open and
''' removes the files the test made and the settings.xml that closing writes beside the executable.
''' </summary>
Public MustInherit Class MainWindow
    Implements IDisposable

    Protected Shared ReadOnly Dir As String = IO.Path.GetDirectoryName(GetType(PicTimer.formMain).Assembly.Location)
    Protected Shared ReadOnly Sep As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
    Private ReadOnly Opened As New List(Of PicTimer.formMain)
    Private ReadOnly Made As New List(Of String) From {IO.Path.Combine(Dir, "settings.xml")}

    Protected Function Open() As PicTimer.formMain
        Dim Main As New PicTimer.formMain
        Opened.Add(Main)
        Main.Show()
        Application.DoEvents()
        Return Main
    End Function

    ''' <summary>Writes a file below the executable's folder, removed after the test.</summary>
    Protected Sub Make(Name As String, Text As String)
        Made.Add(IO.Path.Combine(Dir, Name))
        IO.File.WriteAllText(Made.Last, Text)
    End Sub

    ''' <summary>A language file, test.lang, whose texts differ from the English ones.</summary>
    Protected Sub MakeTestLanguage()
        Make(IO.Path.Combine("language", "test.lang"), "<language><fosc>Quarzo</fosc><calculate>Calcola</calculate>" &
             "<prescaler>Divisore</prescaler><lang>Lingua</lang><exi>Esci</exi>" &
             "<generatedby>Generato da</generatedby><translationby>Tradotto da Test</translationby></language>")
    End Sub

    Protected Shared Sub Calculate(Main As PicTimer.formMain, Fosc As String, Time As String)
        Main.txtFosc.Text = Fosc
        Main.txtTimeWanted.Text = Time
        Main.btnCalulate.PerformClick()
    End Sub

    Protected Shared Function LanguageItem(Main As PicTimer.formMain, Text As String) As ToolStripMenuItem
        Return Main.menuLanguage.DropDownItems.Cast(Of ToolStripMenuItem).Single(Function(i) i.Text = Text)
    End Function

    ''' <summary>
    ''' Runs Show, which opens a modal window; a timer hands that window to Check and closes it if
    ''' Check left it open, so no test waits for a click. Fails when no modal window came up.
    ''' </summary>
    Protected Shared Sub WithDialog(Show As Action, Check As Action(Of Form))
        Dim Seen As Boolean = False
        Dim Tick As New Timer With {.Interval = 100}
        AddHandler Tick.Tick,
            Sub()
                Dim Dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)
                If Dialog Is Nothing Then Exit Sub
                Tick.Stop()
                Seen = True
                Try
                    Check(Dialog)
                Finally
                    If Dialog.Visible Then Dialog.Close()
                End Try
            End Sub
        Tick.Start()
        Show()
        Tick.Dispose()
        Assert.True(Seen, "no modal window was shown")
    End Sub

    ''' <summary>The text of the message box that Show opens, with its caption before a bar.</summary>
    Protected Shared Function Message(Show As Action) As String
        Dim Text As String = Nothing
        WithDialog(Show, Sub(Box) Text = Box.Text & "|" & Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box))
        Return Text
    End Function

    ''' <summary>Raises a control's event as a user's action would, through its protected On method.</summary>
    Protected Shared Sub Raise(Target As Control, Method As String, e As EventArgs)
        Target.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(Target, {e})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Main In Opened
            If Not Main.IsDisposed Then Main.Close()
        Next
        For Each File In Made
            IO.File.Delete(File)
        Next
    End Sub
End Class
