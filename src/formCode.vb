' Builds C source that sets up a timer interrupt and shows it in a text box when the form loads.
' The source is built from the crystal frequency, preload, prescaler and period values, which are
' not declared in this class. Labels come from the Lang strings. The copy button puts the
' generated text on the clipboard, and the exit button closes the form.
Imports System.Text
Public Class formCode
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub formCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '---------------------------------------------------------------------------------------------------------------
        ' Localizzazione stringhe
        '---------------------------------------------------------------------------------------------------------------
        btnExit.Text = Lang.exi
        btnCopy.Text = Lang.copy
        Me.Text = Lang.cod

        '---------------------------------------------------------------------------------------------------------------
        ' Creazione codice C
        '---------------------------------------------------------------------------------------------------------------
        Dim frag As String
        Dim sb As New StringBuilder
        sb.AppendLine("// " & Lang.generatedby & " " & Application.ProductName & " " & Application.ProductVersion)
        sb.AppendLine("// © Mario Rossi - www.sample-site.example")
        sb.AppendLine("// " & Lang.codevalid & " Hitec-C")
        sb.AppendLine()
        sb.AppendLine("// Fosc           :" & Xtal)
        sb.AppendLine("// Timer0 preload :" & TMR0Value)
        sb.AppendLine("// Prescaler      :" & PSValue)
        sb.AppendLine("// Interrupt time :" & Period)
        sb.AppendLine()

        ' Option
        frag = ""
        ' Maps the prescaler ratio to the low four OPTION bits, with PSA in bit 3 and PS2..PS0
        ' below it. A ratio of 1 sets PSA, so the prescaler goes to the watchdog and Timer0 counts
        ' undivided. Otherwise each doubling of the ratio adds one to PS; for example, 8 gives
        ' 0010.
        Select Case PSValue
            Case 1
                frag = "1000"
            Case 2
                frag = "0000"
            Case 4
                frag = "0001"
            Case 8
                frag = "0010"
            Case 16
                frag = "0011"
            Case 32
                frag = "0100"
            Case 64
                frag = "0101"
            Case 128
                frag = "0110"
            Case 256
                frag = "0111"
        End Select
        sb.AppendLine("// OPTION")
        sb.AppendLine("// bit 0 -> PS0    Prescaler Rate Select bit 0")
        sb.AppendLine("// bit 1 -> PS1    Prescaler Rate Select bit 1")
        sb.AppendLine("// bit 2 -> PS2    Prescaler Rate Select bit 2")
        ' The PSA description follows the same ratio-of-1 choice that set frag above, so the
        ' comment text and the emitted bits agree.
        If PSValue = 1 Then
            sb.AppendLine("// bit 3 -> PSA    " & Lang.prescalerassigned & " Watchdog Timer (0=Timer0)")
        Else
            sb.AppendLine("// bit 3 -> PSA    " & Lang.prescalerassigned & " Timer0 (1=Watchdog Timer)")
        End If
        sb.AppendLine("// bit 4 -> T0SE   Timer0 Signal Edge: 0=low->high 1=high->low")
        sb.AppendLine("// bit 5 -> T0CS   Timer0 Clock Select: internal clock (1=T0CKI transition)")
        sb.AppendLine("// bit 6 -> INTEDG INTerrupt Edge (1=raise 0=fall)")
        sb.AppendLine("// bit 7 -> RBPU   PortB PullUp (0=off 1=on)")
        sb.AppendLine()
        ' The upper four bits are fixed at zero; with PSValue 8 this line emits
        ' OPTION=0b00000010;.
        sb.AppendLine("OPTION=0b0000" & frag & ";")
        sb.AppendLine()

        ' INTCON
        sb.AppendLine("// INTCON")
        sb.AppendLine("// bit 0 -> RBIF   PortB Interrupt Flag")
        sb.AppendLine("// bit 1 -> INTF   RB0/INT Interrupt Flag")
        sb.AppendLine("// bit 2 -> T0IF   Timer0 Interrupt Flag")
        sb.AppendLine("// bit 3 -> RBIE   PortB Interrupt Enable (off)")
        sb.AppendLine("// bit 4 -> INTE   INT Interrupt Enable (off)")
        sb.AppendLine("// bit 5 -> TMR0IE Timer0 Interrupt Enable (on)")
        sb.AppendLine("// bit 6 -> PEIE   PEripheral Interrupt Enable (off)")
        sb.AppendLine("// bit 7 -> GIE    Global Interrupt Enable (on)")
        sb.AppendLine()
        ' Sets only GIE and the Timer0 enable bit, matching the on/off notes written just above.
        sb.AppendLine("INTCON=0b10100000;")
        sb.AppendLine()

        ' TMR0 preload
        sb.AppendLine("// " & Lang.preloadtmr0)
        Dim comment As String
        comment = ""
        ' The limit keeps the suggested value within 255, the largest 8-bit count, so a preload of
        ' 253 suggests 255 while 254 or 255 get no suggestion. With a preload of 100, the output
        ' has a commented TMR0=102 marked optimal and the live line TMR0=100 marked as not
        ' corrected.
        If TMR0Value <= 253 Then
            sb.AppendLine("// TMR0=" & (TMR0Value + 2) & "; // " & Lang.optimal)
            comment = " // " & Lang.nocorrected
        End If
        sb.AppendLine()
        sb.AppendLine("TMR0=" & TMR0Value & ";" & comment)

        ' stampa risultato
        txtCode.Text = sb.ToString.Trim
    End Sub
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' Copies the text box contents rather than rebuilding the code.
        Clipboard.SetText(txtCode.Text)
    End Sub

End Class
