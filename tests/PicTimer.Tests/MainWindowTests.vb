''' <summary>
''' Opens the main window as the program does and closes it after each test, removing the
''' settings.xml that closing writes beside the executable.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    Protected ReadOnly Main As PicTimer.formMain
    Protected ReadOnly Dir As String = IO.Path.GetDirectoryName(GetType(PicTimer.formMain).Assembly.Location)

    Public Sub New()
        Main = New PicTimer.formMain
        Main.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Close()
        Main.Dispose()
        IO.File.Delete(IO.Path.Combine(Dir, "settings.xml"))
    End Sub

    Protected Sub Calculate(Fosc As String, Time As String)
        Main.txtFosc.Text = Fosc
        Main.txtTimeWanted.Text = Time
        Main.btnCalulate.PerformClick()
    End Sub

    <Fact>
    Public Sub CalculateFillsTheGridAndPicksTheBestRow()
        Calculate("4", "1")
        Assert.Equal(9, Main.DG1.RowCount)
        Assert.Equal("1:4", Main.DG1.Item(0, 2).Value)
        Assert.Equal(6, Main.DG1.Item(1, 2).Value)
        Assert.Equal("1.0000", Main.DG1.Item(2, 2).Value)
        Assert.Equal("0.00", Main.DG1.Item(3, 2).Value)
        Assert.Equal(Drawing.Color.Green, Main.DG1.Rows(2).DefaultCellStyle.BackColor)
        Assert.Equal(6D, Main.txtTMR0Val.Value)
        Assert.Equal("4", Main.cmbPS.Text)
    End Sub
End Class
