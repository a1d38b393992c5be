''' <summary>
''' Drives the calculator through the main window with a 4MHz crystal and 1mS wanted, where the
''' asserted limits show 1µS per count, so prescaler 1:4 needs 250 counts and a preload of
''' 256-250=6. Each test opens its own window through the base class and calls Calculate to fill the
''' grid. It then changes inputs, units or controls and checks the texts that follow. Decimal texts
''' are built with Sep, so the expected values match under any culture.
''' </summary>
Public Class CalculateTests
    Inherits MainWindow

    <Fact>
    Public Sub CalculateFillsTheGridAndPicksTheBestRow()
        Dim Main = Open()
        Calculate(Main, "4", "1")
        Assert.Equal(9, Main.DG1.RowCount)
        Assert.Equal({"OFF", "1:2", "1:4", "1:8", "1:16", "1:32", "1:64", "1:128", "1:256"},
                     Main.DG1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
        ' Row 2 is 1:4: 250 counts of 4µS give exactly 1mS, so its preload is 6 and its error
        ' 0.00; that row is the one expected green.
        Assert.Equal({6, "1" & Sep & "0000", "0" & Sep & "00"}, {Main.DG1.Item(1, 2).Value, Main.DG1.Item(2, 2).Value, Main.DG1.Item(3, 2).Value})
        Assert.Equal(Drawing.Color.Green, Main.DG1.Rows(2).DefaultCellStyle.BackColor)
        ' 1:1 and 1:2 would need a negative preload.
        Assert.Equal({-744, "---", "---"}, {Main.DG1.Item(1, 0).Value, Main.DG1.Item(2, 0).Value, Main.DG1.Item(3, 0).Value})
        ' Row 1 (1:2) would need 256-500=-244 and is expected red; row 3 (1:8) fits with 125
        ' counts but is not the chosen row, so it keeps no colour.
        Assert.Equal(Drawing.Color.Red, Main.DG1.Rows(1).DefaultCellStyle.BackColor)
        Assert.Equal(Drawing.Color.Empty, Main.DG1.Rows(3).DefaultCellStyle.BackColor)
        ' Picking the best row also copies its preload and prescaler into the manual controls,
        ' which then show 1.0000mS and 0.00% error.
        Assert.Equal(6D, Main.txtTMR0Val.Value)
        Assert.Equal("4", Main.cmbPS.Text)
        Assert.Equal("1" & Sep & "0000", Main.txtTimeObtained.Text)
        Assert.Equal("Error related to 1mS: 0" & Sep & "00%", Main.lblErrore.Text)
        Assert.True(Main.lnkCode.Visible)
    End Sub

    <Fact>
    Public Sub RejectedInputShowsItsMessageAndLeavesTheGrid()
        Dim Main = Open()
        Calculate(Main, "4", "1")
        ' Each rejected input opens a message box; Message returns its caption and text joined by
        ' a bar.
        Assert.Equal("Error|The value isn't a number", Message(Sub() Calculate(Main, "4x", "1")))
        Assert.Equal("Error|Zero isn't a valid value", Message(Sub() Calculate(Main, "0", "1")))
        ' The limits are 256 counts times the 1:256 prescaler at 1µS, 65536µS, and one count with
        ' the prescaler off, 1µS.
        Assert.Equal("Warning|Maximum time achieved by an 4MHz xtal is of 65" & Sep & "5360mS.", Message(Sub() Calculate(Main, "4", "66")))
        Assert.Equal("Warning|Minimum time achieved by an 4MHz xtal is of 0" & Sep & "0010mS.", Message(Sub() Calculate(Main, "4", "0" & Sep & "0009")))
        ' After the four rejections, the grid and the obtained time still hold the 1mS result.
        Assert.Equal(6, Main.DG1.Item(1, 2).Value)
        Assert.Equal("1" & Sep & "0000", Main.txtTimeObtained.Text)
    End Sub

    <Fact>
    Public Sub UnitButtonsStepAndRescaleTheTimeObtained()
        Dim Main = Open()
        Calculate(Main, "4", "1")
        Dim Steps As New List(Of String)
        ' Three clicks cycle the frequency unit through KHz and Hz and back to MHz, reading the
        ' obtained time after each.
        For i = 1 To 3
            Main.btnFoscMU.PerformClick()
            Steps.Add(Main.btnFoscMU.Text & " " & Main.txtTimeObtained.Text)
        Next
        ' Four clicks cycle the time unit through µS, nS and S and back to mS, rescaling 1mS each
        ' time, e.g. 0.0010 in seconds at four decimals.
        For i = 1 To 4
            Main.BtnTimeMU.PerformClick()
            Steps.Add(Main.BtnTimeMU.Text & " " & Main.lblTimeObtainedMU.Text & " " & Main.txtTimeObtained.Text)
        Next
        Assert.Equal({"KHz 1000" & Sep & "0000", "Hz 1000000" & Sep & "0000", "MHz 1" & Sep & "0000",
                      "µS µS 1000" & Sep & "0000", "nS nS 1000000" & Sep & "0000", "S S 0" & Sep & "0010", "mS mS 1" & Sep & "0000"}, Steps)
    End Sub

    <Fact>
    Public Sub TuningByHandRecomputesTheTimeAndTheError()
        Dim Main = Open()
        Calculate(Main, "4", "1")
        ' Preload 131 at 1:4 leaves 125 counts, 500µS, half the 1mS wanted, hence -50%.
        Main.txtTMR0Val.Value = 131
        Assert.Equal("0" & Sep & "5000", Main.txtTimeObtained.Text)
        Assert.Equal("Error related to 1mS: -50" & Sep & "00%", Main.lblErrore.Text)
        ' Index 3 is 1:8: the same 125 counts now give 1000µS.
        Main.cmbPS.SelectedIndex = 3
        Assert.Equal("1" & Sep & "0000", Main.txtTimeObtained.Text)
        Assert.Equal("Error related to 1mS: 0" & Sep & "00%", Main.lblErrore.Text)
        ' Setting the slider's value raises no scroll event, so OnScroll is raised by hand; it
        ' copies 6 into the number box, and 250 counts at 1:8 give 2mS, +100%.
        Main.trackTMR0.Value = 6
        Raise(Main.trackTMR0, "OnScroll", EventArgs.Empty)
        Assert.Equal(6D, Main.txtTMR0Val.Value)
        Assert.Equal("2" & Sep & "0000", Main.txtTimeObtained.Text)
        Assert.Equal("Error related to 1mS: 100" & Sep & "00%", Main.lblErrore.Text)
        ' Pasted text skips the typing filter: the time is still worked out, with no error shown.
        Main.txtTimeWanted.Text = "abc"
        ' Index 2 is 1:4, and with preload 6, 250 counts of 4µS give 1mS.
        Main.cmbPS.SelectedIndex = 2
        Assert.Equal("1" & Sep & "0000", Main.txtTimeObtained.Text)
        Assert.Equal("", Main.lblErrore.Text)
    End Sub

    <Fact>
    Public Sub TypingLetsOnlyNumbersThrough()
        Dim Main = Open()
        ' Both input boxes keep the same rule, checked on an empty box, on one holding an integer
        ' and on one that already has a separator.
        For Each Box In {Main.txtFosc, Main.txtTimeWanted}
            Dim Typed = Function(Key As Char) As Char
                            Dim e As New KeyPressEventArgs(Key)
                            Raise(Box, "OnKeyPress", e)
                            Return e.KeyChar
                        End Function
            Box.Text = ""
            ' Digits and backspace pass; a letter, or a separator with no digit before it, comes
            ' back as ChrW(0) and is dropped.
            Assert.Equal({"5"c, ChrW(8), ChrW(0), ChrW(0)}, {Typed("5"c), Typed(ChrW(8)), Typed("a"c), Typed("."c)})
            Box.Text = "4"
            ' Either '.' or ',' after a digit is turned into the culture's own separator.
            Assert.Equal({Sep(0), Sep(0)}, {Typed("."c), Typed(","c)})
            Box.Text = "4" & Sep & "5"
            Assert.Equal({ChrW(0), ChrW(0)}, {Typed("."c), Typed(","c)})
        Next
    End Sub
End Class
