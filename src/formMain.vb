Public Class formMain
    ''' <summary>
    ''' The order of the members sets the order the unit button steps through.
    ''' </summary>
    Dim switchFoscMU As FoscMU = FoscMU.MHz : Friend Enum FoscMU As Byte : MHz : KHz : Hz : End Enum
    Dim switchTimeMU As TimeMU = TimeMU.mS : Friend Enum TimeMU As Byte : S : mS : µS : nS : End Enum
    ''' <summary>
    ''' The order of these values is also the order of the combo items and of the grid rows.
    ''' </summary>
    Dim PSArray() As Short = New Short() {1, 2, 4, 8, 16, 32, 64, 128, 256}
    Dim DT As Byte = 3
    Dim TimeObtained As Double = 0
    ''' <summary>
    ''' Both '.' and ',' typed in the input boxes are replaced by this separator, so that IsNumeric
    ''' and CType parse the text under the current culture.
    ''' </summary>
    Dim Punto As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
    Dim AppSettings As PicTimer.settings = New PicTimer.settings

#Region "Load"
    ''' <summary>
    ''' The settings, with the chosen language, are written next to the executable.
    ''' </summary>
    Private Sub formMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Save settings
        AppSettings.Save(My.Application.Info.DirectoryPath & "\settings.xml")
    End Sub

    Private Sub formMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'Load the settings file
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\settings.xml") Then
            AppSettings = AppSettings.Load(My.Application.Info.DirectoryPath & "\settings.xml")
            ' Settings that are not valid XML load as Nothing: the defaults are used instead.
            If AppSettings Is Nothing Then AppSettings = New PicTimer.settings
        Else
            ' Without a settings file, english.lang is the language used.
            AppSettings.language = "english.lang"
        End If

        'Applica le impostazioni
        btnFoscMU.Text = switchFoscMU.ToString
        BtnTimeMU.Text = switchTimeMU.ToString
        'Compone la lista del prescaler
        For i As Byte = 0 To PSArray.GetUpperBound(0)
            cmbPS.Items.Add(PSArray(i))
        Next
        cmbPS.SelectedIndex = 0

        'Titolo del programma
        Me.Text = Application.ProductName & " " & Application.ProductVersion

        'Disabilita le label informative
        lblErrore.Text = ""
        lnkCode.Visible = False

        'Applica la traduzione corrente scelta nei settings (File XML con Lingua Corrente)
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\language\" & AppSettings.language) Then
            Dim PreviousLang As language = Lang
            Lang = Lang.Load(My.Application.Info.DirectoryPath & "\language\" & AppSettings.language)
            If Lang Is Nothing Then
                ' A file that is not valid loads as Nothing: the program starts in the default language.
                Lang = PreviousLang
                MessageBox.Show("Language file corrupted or not valid: " & AppSettings.language, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Language file not found: " & AppSettings.language & "." & vbCrLf & "Reinstall the program", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        'Costruisce il menu delle lingue
        Dim WorkDir As String = My.Application.Info.DirectoryPath & "\language"
        'crea un DirectoryInfo in base al percorso selezionato e cerca i file col nome impostato in titoli
        Dim LangDir As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(WorkDir)
        Dim files() As System.IO.FileInfo = LangDir.GetFiles("*.lang")
        Dim FlagPath As String = ""
        For i As Integer = 0 To files.GetUpperBound(0)
            Dim menuitem As New ToolStripMenuItem()
            'Nome della lingua
            menuitem.Text = StrConv(System.IO.Path.GetFileNameWithoutExtension(files(i).Name).ToLower, VbStrConv.ProperCase)
            menuitem.Tag = files(i).Name
            FlagPath = WorkDir & "\" & System.IO.Path.GetFileNameWithoutExtension(files(i).Name) & ".png"
            If IO.File.Exists(FlagPath) Then
                Dim FlagImage As Drawing.Image = Drawing.Image.FromFile(FlagPath)
                ' A flag is shown only at 16x11 pixels, and ImageScaling None keeps it at that
                ' size.
                If FlagImage.Height = 11 And FlagImage.Width = 16 Then
                    menuitem.Image = FlagImage
                    menuitem.ImageScaling = ToolStripItemImageScaling.None
                Else
                    FlagImage.Dispose()
                End If
            End If
            'Check corrente
            If menuitem.Tag = AppSettings.language Then
                menuitem.Checked = True
            End If
            'Add to menu
            menuLanguage.DropDownItems.Add(menuitem)
            'Implementa evento Click
            AddHandler menuitem.Click, AddressOf DDI_Click
        Next

        Translate()

    End Sub
#End Region

#Region "Language Menu"
    Private Sub DDI_Click(sender As Object, e As EventArgs)
        'Adatta il check alla scelta corrente
        Dim SelectedMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        For i As Integer = 0 To menuLanguage.DropDownItems.Count - 1
            With menuLanguage
                If (.DropDownItems.Item(i) IsNot SelectedMenuItem) Then
                    Dim menuitem As ToolStripMenuItem = CType(.DropDownItems(i), ToolStripMenuItem)
                    menuitem.Checked = False
                End If
            End With
        Next
        LoadLanguage(SelectedMenuItem.Tag.ToString)
        Cursor = Cursors.Arrow
    End Sub

    Private Sub LoadLanguage(ByVal L As String)
        Cursor = Cursors.WaitCursor
        'Carica la lingua scelta
        Dim PreviousLang As language = Lang
        Lang = New language
        Lang = Lang.Load(My.Application.Info.DirectoryPath & "\language\" & L)
        'Traduce
        Try
            Translate()
            'Memorizza
            AppSettings.language = L
        Catch
            ' A file that is not valid loads as Nothing: the program goes on in the previous language.
            Lang = PreviousLang
            MessageBox.Show("Language file corrupted or not valid: " & L, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'Verifica il check corretto
        For i As Integer = 0 To menuLanguage.DropDownItems.Count - 1
            Dim menuitem As ToolStripMenuItem
            menuitem = CType(menuLanguage.DropDownItems(i), ToolStripMenuItem)
            ' The check follows the stored language, not the item clicked.
            If (menuLanguage.DropDownItems(i).Tag = AppSettings.language) Then
                menuitem.Checked = True
            Else
                menuitem.Checked = False
            End If
        Next i
        Cursor = Cursors.Arrow
    End Sub

    Private Sub Translate()
        With Lang
            'Traduce i vari oggetti del form
            DG1.Columns.Item(0).HeaderText = .prescaler
            DG1.Columns.Item(1).HeaderText = .preloadtmr0
            DG1.Columns.Item(2).HeaderText = .realtime
            DG1.Columns.Item(3).HeaderText = .err & " (%)"

            menuEsci.Text = .exi
            menuLanguage.Text = .lang

            lblFosc.Text = .fosc
            lblTimeWanted.Text = .timewanted
            btnCalulate.Text = .calculate

            lblTMR0Val.Text = .preloadtmr0
            lblPS.Text = .prescaler
            lblTimeObtained.Text = .timeobtained
            lnkCode.Text = .cod
            lblErrore.Text = ""
            ' The note is translated only after a calculation has shown it.
            If lblNoteOnTMR0Preload.Text <> "" Then lblNoteOnTMR0Preload.Text = Lang.noteontmr0preload
        End With
    End Sub
#End Region

#Region "Control Management"

    Private Sub btnFoscMU_Click(sender As Object, e As EventArgs) Handles btnFoscMU.Click
        'Rileva lo switch su MHz -> KHz -> Hz -> MHz
        switchFoscMU += 1
        If switchFoscMU > FoscMU.Hz Then switchFoscMU = FoscMU.MHz
        'Setta il bottone di controllo
        btnFoscMU.Text = switchFoscMU.ToString
        'Ricalcola tempi
        Recalc(txtTMR0Val.Value, CInt(cmbPS.Text))
    End Sub

    Private Sub BtnTimeMU_Click(sender As Object, e As EventArgs) Handles BtnTimeMU.Click
        'Rileva lo switch su Secondi -> millisecondi -> microsecondi -> nanosecondi -> Secondi
        switchTimeMU += 1
        If switchTimeMU > TimeMU.nS Then switchTimeMU = TimeMU.S
        'Setta il bottone di controllo
        BtnTimeMU.Text = switchTimeMU.ToString
        'Cambia tutte le label che visualizzano l'unita di misura dei tempi
        lblTimeObtainedMU.Text = switchTimeMU.ToString
        'Cambia il delta time DT
        Select Case switchTimeMU
            Case TimeMU.S
                DT = 0
            Case TimeMU.mS : DT = 3
            Case TimeMU.µS : DT = 6
            Case TimeMU.nS : DT = 9
        End Select
        If txtTimeObtained.TextLength > 0 Then
            ' The stored seconds are rescaled to the new unit. The text box is not parsed.
            txtTimeObtained.Text = (TimeObtained * 10 ^ DT).ToString("F4")
        End If
    End Sub
#End Region

#Region "Calculation"
    Private Sub btnCalulate_Click(sender As System.Object, e As System.EventArgs) Handles btnCalulate.Click
        If txtFosc.TextLength = 0 Or txtTimeWanted.TextLength = 0 Then
            Exit Sub
        End If

        ' Pasted text does not pass through the KeyPress filter, so the text is checked here as
        ' well.
        If Not IsNumeric(txtFosc.Text) Or Not IsNumeric(txtTimeWanted.Text) Then
            MessageBox.Show(Lang.err_nonumeric, Lang.err, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim Fosc As Double = CType(txtFosc.Text, Double)
        Dim TimeWanted As Decimal = CType(txtTimeWanted.Text, Decimal)

        ' A zero would divide by zero in 4/FoscHz and in the error percentage.
        If Fosc = 0 Or TimeWanted = 0 Then
            MessageBox.Show(Lang.err_nozero, Lang.err, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The text boxes are rewritten with the parsed values, and Recalc reads txtTimeWanted
        ' again from this text.
        txtFosc.Text = Fosc.ToString
        txtTimeWanted.Text = TimeWanted.ToString

        'Converto Fosc in Hz
        Dim FoscHz As Double = CType(Fosc2Hz(Fosc), Double)
        'Converto TimeWanted NelleUnita espresse in DT
        TimeWanted = TimeWanted / (10 ^ DT)

        'Calcolo massimo e minimo tempi settando TMR0Preload
        'Formule Max e min Secondi:
        'Tmax = 256*(4/Frequenza)*256*Prescaler
        'Min  = 4/Frequenza
        Dim Tmax As Decimal = 256 * (4 / FoscHz) * 256
        ' Both sides are compared in the display unit, rounded to 4 decimals. A wanted time equal
        ' to the shown limit then passes.
        If Math.Round(TimeWanted * 10 ^ DT, 4) > Math.Round(Tmax * 10 ^ DT, 4) Then
            MessageBox.Show(Replace(Lang.err_maxtime, "%s", Fosc.ToString & switchFoscMU.ToString) & " " & (Tmax * 10 ^ DT).ToString("F4") & switchTimeMU.ToString & ".", Lang.warning, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtTimeWanted.SelectAll()
            txtTimeWanted.Focus()
            Exit Sub
        End If
        ' The shortest delay is one instruction cycle, 4 clock periods: 1 µS at 4 MHz.
        Dim Tmin As Decimal = 4 / FoscHz
        If Math.Round(TimeWanted * 10 ^ DT, 4) < Math.Round(Tmin * 10 ^ DT, 4) Then
            MessageBox.Show(Replace(Lang.err_mintime, "%s", Fosc.ToString & switchFoscMU.ToString) & " " & (Tmin * 10 ^ DT).ToString("F4") & switchTimeMU.ToString & ".", Lang.warning, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtTimeWanted.SelectAll()
            txtTimeWanted.Focus()
            Exit Sub
        End If


        Dim TMR0Preload As Integer
        Dim BestTMR0Preload As Integer
        Dim RealTime As Double
        Dim ErrPerc As Double
        Dim BestErrPerc As Double
        lblNoteOnTMR0Preload.Text = Lang.noteontmr0preload
        ' The grid must start empty, because row i is addressed as PSArray index i in
        ' DG1.Item(col, i).
        While (DG1.RowCount <> 0)
            DG1.Rows.RemoveAt(0)
        End While
        lnkCode.Visible = True
        DG1.Columns.Item(2).HeaderText = Lang.realtime & " (" & switchTimeMU.ToString & ")"

        'Creo lo stile per le righe non compatibili col preload calcolato
        Dim NotMatchStyle As New DataGridViewCellStyle
        With NotMatchStyle
            .BackColor = Color.Red
            .ForeColor = Color.White
            .SelectionBackColor = Color.Red
            .SelectionForeColor = Color.White
        End With

        'Creo lo stile per le righe compatibili col preload calcolato
        Dim MatchStyle As New DataGridViewCellStyle
        With MatchStyle
            .BackColor = Color.Green
            .ForeColor = Color.White
            .SelectionBackColor = Color.Green
            .SelectionForeColor = Color.White
        End With

        'Calcola le varie combinazioni applicando i dati trovati sulle righe della DataGrid
        RealTime = 0 : BestErrPerc = 0 : ErrPerc = 0
        ' If no row is valid, the index stays 0, and the check after the loop shows a warning.
        Dim BestPSIndex As Byte = 0
        Dim HaveValidValue As Boolean = False
        For i As Byte = 0 To PSArray.GetUpperBound(0)
            ' Preload = 256 minus the number of counts needed, where one count is 4/FoscHz seconds
            ' times the prescaler. The Integer conversion rounds to the nearest whole count.
            ' Example: 4 MHz, 1 mS, prescaler 4 gives 0.001 / (1E-6 * 4) = 250 counts, so the
            ' preload is 6.
            TMR0Preload = CType(256 - TimeWanted / ((4 / FoscHz) * PSArray(i)), Integer)
            ' Real time comes from the rounded preload, so the error below shows the rounding. In
            ' the example (256 - 6) * 1E-6 * 4 = 0.001 s, an error of 0%.
            RealTime = (256 - TMR0Preload) * (4 / FoscHz) * PSArray(i)
            ErrPerc = ((RealTime - TimeWanted) / TimeWanted) * 100
            'Rileva il BestFit (Solo il primo ha la colorazione corretta)
            If TMR0Preload >= 0 And TMR0Preload <= 255 And Not HaveValidValue Then
                HaveValidValue = True
                BestErrPerc = Math.Abs(ErrPerc)
                BestPSIndex = i
                BestTMR0Preload = TMR0Preload
            End If
            If HaveValidValue Then
                If Math.Abs(ErrPerc) < BestErrPerc And (TMR0Preload >= 0 And TMR0Preload <= 255) Then
                    BestErrPerc = Math.Abs(ErrPerc)
                    BestTMR0Preload = TMR0Preload
                    BestPSIndex = i
                End If
            End If
            'Fine rilevazione BestFit
            DG1.Rows.Add()
            If PSArray(i) = 1 Then
                DG1.Item(0, i).Value = "OFF"
            Else
                DG1.Item(0, i).Value = "1:" & PSArray(i)
            End If
            DG1.Item(1, i).Value = TMR0Preload
            If TMR0Preload >= 0 And TMR0Preload <= 255 Then
                DG1.Item(2, i).Value = (RealTime * 10 ^ DT).ToString("F4")
                DG1.Item(3, i).Value = ErrPerc.ToString("F2")
            Else
                'Se il TMR0Preload non è utilizzabile setta la colorazione della riga a NODE e non inserisce il tempo calcolato
                DG1.Rows.Item(i).DefaultCellStyle = NotMatchStyle
                DG1.Item(2, i).Value = "---"
                DG1.Item(3, i).Value = "---"
            End If

            'Rileva quanto vale il minimo tempo assumibile
            If RealTime < Tmin Then
                DG1.Rows.Item(i).DefaultCellStyle = NotMatchStyle
            End If
        Next
        'Setta la riga rilevante l'unica compatibile col preload
        If HaveValidValue Then
            DG1.Rows.Item(BestPSIndex).DefaultCellStyle = MatchStyle
        Else
            MessageBox.Show(Lang.err_novalidvalues, Lang.warning, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        'Setta il Prescaler e TMR0Preload rilevanti
        Recalc(BestTMR0Preload, PSArray(BestPSIndex))
    End Sub
#End Region

#Region "TMR0 Event Related"
    Private Sub trackTMR0_Scroll(sender As Object, e As EventArgs) Handles trackTMR0.Scroll
        Recalc(trackTMR0.Value, cmbPS.Text)
    End Sub

    Private Sub txtTMR0Val_ValueChanged(sender As Object, e As EventArgs) Handles txtTMR0Val.ValueChanged
        Recalc(txtTMR0Val.Value, cmbPS.Text)
    End Sub
#End Region

#Region "Prescaler Event Related"
    ''' <summary>
    ''' Typing in the combo is blocked, so its text is always one of the PSArray values that Recalc
    ''' converts to a number.
    ''' </summary>
    Private Sub cmbPS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbPS.KeyPress
        e.Handled = True
    End Sub

    Private Sub cmbPS_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPS.SelectedIndexChanged
        Recalc(txtTMR0Val.Value, cmbPS.Text)
    End Sub
#End Region

    ''' <summary>
    ''' Setting the controls below raises their change events, which call Recalc again. The nested
    ''' call sets the same values, so no further events follow. Callers pass the combo text and an
    ''' Integer preload, both converted on the call.
    ''' </summary>
    Private Sub Recalc(TMR0Value As Byte, PrescalerValue As Short)

        Dim FoscHz As Double

        'Aggiorna il controllo TMR0
        trackTMR0.Value = TMR0Value
        'Aggiorna il numeric TMR0
        txtTMR0Val.Value = TMR0Value
        'Aggiorna il combo box Prescaler
        cmbPS.Text = CStr(PrescalerValue)

        'Aggiorna l'area output
        If txtFosc.TextLength > 0 Then
            'Controllo se Fosc numerico e maggiore di 0
            If IsNumeric(txtFosc.Text) Then
                If CType(txtFosc.Text, Double) > 0 Then
                    'Abilita link al codice ASM calcolato
                    lnkCode.Visible = True

                    'Converto Fosc in Hz
                    FoscHz = CType(Fosc2Hz(CType(txtFosc.Text, Double)), Double)
                    'Calcolo tempo esatto
                    'Formule Sec = Tmax - (TMR0Preload * (4/Frequenza))
                    TimeObtained = (256 - TMR0Value) * (4 / FoscHz) * PrescalerValue
                    txtTimeObtained.Text = (TimeObtained * 10 ^ DT).ToString("F4")
                    'Calcolo errore 
                    'Formula %err =((TempoEsatto - TempoVoluto) / TempoVoluto) * 100
                    If txtTimeWanted.TextLength > 0 And IsNumeric(txtTimeWanted.Text) Then
                        Dim ErrPerc As Double = 0
                        Dim TimeWanted As Double = CType(txtTimeWanted.Text, Double) / (10 ^ DT)
                        ' The error is signed: a positive value means the real time is longer than
                        ' wanted.
                        ErrPerc = ((TimeObtained - TimeWanted) / TimeWanted) * 100
                        lblErrore.Text = Replace(Lang.errorrelatedto, "%s", txtTimeWanted.Text) & switchTimeMU.ToString & ": " & ErrPerc.ToString("F2") & "%"
                    Else
                        lblErrore.Text = ""
                    End If
                Else
                    lblErrore.Text = ""
                End If
            Else
                lblErrore.Text = ""
            End If
        Else
            lblErrore.Text = ""
        End If


    End Sub

    ''' <summary>
    ''' This scales the entered frequency by the selected unit. Example: 4 MHz gives 4 * 10^6 =
    ''' 4000000 Hz.
    ''' </summary>
    Private Function Fosc2Hz(FoscO As Double)
        Dim DT As Byte = 0
        Select Case switchFoscMU
            Case FoscMU.Hz : DT = 0
            Case FoscMU.KHz : DT = 3
            Case FoscMU.MHz : DT = 6
        End Select
        Return FoscO * 10 ^ DT
    End Function

    Private Sub EsciToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuEsci.Click
        Close()
    End Sub

    Private Sub txtFosc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFosc.KeyPress
        ' Only digits, backspace (8), code 24 and one decimal separator get through. Any other key
        ' becomes Chr(0), which the text box drops.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Punto
        Dim KeyCode As Short = Asc(e.KeyChar)
        If KeyCode < 48 And Not KeyCode = 24 And Not KeyCode = 8 And Not e.KeyChar = Punto Then
            KeyCode = 0
        ElseIf KeyCode > 57 Then
            KeyCode = 0
        End If
        ' A separator cannot be the first character.
        If txtFosc.TextLength = 0 And e.KeyChar = Punto Then
            KeyCode = 0
        End If
        ' A second separator is dropped.
        If e.KeyChar = Punto And txtFosc.Text.IndexOf(Punto) > 0 Then
            KeyCode = 0
        End If
        e.KeyChar = Chr(KeyCode)
    End Sub

    Private Sub txtTimeWanted_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTimeWanted.KeyPress
        ' This follows the same filter as txtFosc_KeyPress.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Punto
        Dim KeyCode As Short = Asc(e.KeyChar)
        If KeyCode < 48 And Not KeyCode = 24 And Not KeyCode = 8 And Not e.KeyChar = Punto Then
            KeyCode = 0
        ElseIf KeyCode > 57 Then
            KeyCode = 0
        End If
        If txtTimeWanted.TextLength = 0 And e.KeyChar = Punto Then
            KeyCode = 0
        End If
        If e.KeyChar = Punto And txtTimeWanted.Text.IndexOf(Punto) > 0 Then
            KeyCode = 0
        End If
        e.KeyChar = Chr(KeyCode)
    End Sub

    Private Sub lnkCode_Click(sender As Object, e As EventArgs) Handles lnkCode.Click
        ' The values are taken as shown, with the unit text appended to the frequency and period.
        TMR0Value = txtTMR0Val.Value
        PSValue = cmbPS.Text
        Xtal = txtFosc.Text & btnFoscMU.Text
        Period = txtTimeObtained.Text & lblTimeObtainedMU.Text
        formCode.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles menuAbout.Click
        formAbout.ShowDialog()
    End Sub

End Class
