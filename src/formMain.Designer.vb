<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formMain
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formMain))
        Me.lblFosc = New System.Windows.Forms.Label()
        Me.txtFosc = New System.Windows.Forms.TextBox()
        Me.btnFoscMU = New System.Windows.Forms.Button()
        Me.lblTimeWanted = New System.Windows.Forms.Label()
        Me.txtTimeWanted = New System.Windows.Forms.TextBox()
        Me.BtnTimeMU = New System.Windows.Forms.Button()
        Me.btnCalulate = New System.Windows.Forms.Button()
        Me.DG1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTMR0Val = New System.Windows.Forms.Label()
        Me.lblPS = New System.Windows.Forms.Label()
        Me.cmbPS = New System.Windows.Forms.ComboBox()
        Me.trackTMR0 = New System.Windows.Forms.TrackBar()
        Me.txtTimeObtained = New System.Windows.Forms.TextBox()
        Me.lblTimeObtained = New System.Windows.Forms.Label()
        Me.txtTMR0Val = New System.Windows.Forms.NumericUpDown()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEsci = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblErrore = New System.Windows.Forms.Label()
        Me.lblNoteOnTMR0Preload = New System.Windows.Forms.Label()
        Me.lblTimeObtainedMU = New System.Windows.Forms.Label()
        Me.lnkCode = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        CType(Me.DG1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackTMR0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTMR0Val, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblFosc
        '
        Me.lblFosc.Location = New System.Drawing.Point(8, 38)
        Me.lblFosc.Name = "lblFosc"
        Me.lblFosc.Size = New System.Drawing.Size(96, 17)
        Me.lblFosc.TabIndex = 0
        Me.lblFosc.Text = "lblFosc"
        Me.lblFosc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFosc
        '
        Me.txtFosc.Location = New System.Drawing.Point(110, 37)
        Me.txtFosc.Name = "txtFosc"
        Me.txtFosc.Size = New System.Drawing.Size(114, 20)
        Me.txtFosc.TabIndex = 1
        '
        'btnFoscMU
        '
        Me.btnFoscMU.Location = New System.Drawing.Point(230, 36)
        Me.btnFoscMU.Name = "btnFoscMU"
        Me.btnFoscMU.Size = New System.Drawing.Size(66, 21)
        Me.btnFoscMU.TabIndex = 5
        Me.btnFoscMU.Text = "MHz"
        Me.btnFoscMU.UseVisualStyleBackColor = True
        '
        'lblTimeWanted
        '
        Me.lblTimeWanted.Location = New System.Drawing.Point(8, 64)
        Me.lblTimeWanted.Name = "lblTimeWanted"
        Me.lblTimeWanted.Size = New System.Drawing.Size(96, 17)
        Me.lblTimeWanted.TabIndex = 3
        Me.lblTimeWanted.Text = "lblTimeWanted"
        Me.lblTimeWanted.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTimeWanted
        '
        Me.txtTimeWanted.Location = New System.Drawing.Point(110, 63)
        Me.txtTimeWanted.Name = "txtTimeWanted"
        Me.txtTimeWanted.Size = New System.Drawing.Size(114, 20)
        Me.txtTimeWanted.TabIndex = 2
        '
        'BtnTimeMU
        '
        Me.BtnTimeMU.Location = New System.Drawing.Point(230, 62)
        Me.BtnTimeMU.Name = "BtnTimeMU"
        Me.BtnTimeMU.Size = New System.Drawing.Size(66, 21)
        Me.BtnTimeMU.TabIndex = 6
        Me.BtnTimeMU.Text = "mS"
        Me.BtnTimeMU.UseVisualStyleBackColor = True
        '
        'btnCalulate
        '
        Me.btnCalulate.Location = New System.Drawing.Point(302, 62)
        Me.btnCalulate.Name = "btnCalulate"
        Me.btnCalulate.Size = New System.Drawing.Size(91, 21)
        Me.btnCalulate.TabIndex = 7
        Me.btnCalulate.Text = "btnCalculate"
        Me.btnCalulate.UseVisualStyleBackColor = True
        '
        'DG1
        '
        Me.DG1.AllowUserToAddRows = False
        Me.DG1.AllowUserToDeleteRows = False
        Me.DG1.AllowUserToResizeColumns = False
        Me.DG1.AllowUserToResizeRows = False
        Me.DG1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DG1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DG1.DefaultCellStyle = DataGridViewCellStyle10
        Me.DG1.Location = New System.Drawing.Point(12, 89)
        Me.DG1.MultiSelect = False
        Me.DG1.Name = "DG1"
        Me.DG1.ReadOnly = True
        Me.DG1.RowHeadersVisible = False
        Me.DG1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DG1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DG1.Size = New System.Drawing.Size(476, 219)
        Me.DG1.TabIndex = 7
        Me.DG1.TabStop = False
        '
        'Column1
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column1.HeaderText = "Col0 - PS"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle30
        Me.Column2.HeaderText = "Col1 - Preload"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle40
        Me.Column3.HeaderText = "Col2 - RealTime"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle50
        Me.Column4.HeaderText = "Col3 - Error"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'lblTMR0Val
        '
        Me.lblTMR0Val.Location = New System.Drawing.Point(12, 19)
        Me.lblTMR0Val.Name = "lblTMR0Val"
        Me.lblTMR0Val.Size = New System.Drawing.Size(96, 17)
        Me.lblTMR0Val.TabIndex = 8
        Me.lblTMR0Val.Text = "lblTMR0Val"
        Me.lblTMR0Val.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPS
        '
        Me.lblPS.Location = New System.Drawing.Point(12, 46)
        Me.lblPS.Name = "lblPS"
        Me.lblPS.Size = New System.Drawing.Size(96, 17)
        Me.lblPS.TabIndex = 10
        Me.lblPS.Text = "lblPS"
        Me.lblPS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPS
        '
        Me.cmbPS.FormattingEnabled = True
        Me.cmbPS.Location = New System.Drawing.Point(114, 45)
        Me.cmbPS.Name = "cmbPS"
        Me.cmbPS.Size = New System.Drawing.Size(114, 21)
        Me.cmbPS.TabIndex = 4
        '
        'trackTMR0
        '
        Me.trackTMR0.Location = New System.Drawing.Point(234, 17)
        Me.trackTMR0.Maximum = 255
        Me.trackTMR0.Name = "trackTMR0"
        Me.trackTMR0.Size = New System.Drawing.Size(236, 45)
        Me.trackTMR0.TabIndex = 12
        Me.trackTMR0.TickFrequency = 5
        '
        'txtTimeObtained
        '
        Me.txtTimeObtained.BackColor = System.Drawing.Color.White
        Me.txtTimeObtained.Location = New System.Drawing.Point(114, 72)
        Me.txtTimeObtained.Name = "txtTimeObtained"
        Me.txtTimeObtained.ReadOnly = True
        Me.txtTimeObtained.Size = New System.Drawing.Size(114, 20)
        Me.txtTimeObtained.TabIndex = 14
        Me.txtTimeObtained.TabStop = False
        '
        'lblTimeObtained
        '
        Me.lblTimeObtained.Location = New System.Drawing.Point(12, 73)
        Me.lblTimeObtained.Name = "lblTimeObtained"
        Me.lblTimeObtained.Size = New System.Drawing.Size(96, 17)
        Me.lblTimeObtained.TabIndex = 13
        Me.lblTimeObtained.Text = "lblTimeObtained"
        Me.lblTimeObtained.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTMR0Val
        '
        Me.txtTMR0Val.Location = New System.Drawing.Point(114, 19)
        Me.txtTMR0Val.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.txtTMR0Val.Name = "txtTMR0Val"
        Me.txtTMR0Val.Size = New System.Drawing.Size(114, 20)
        Me.txtTMR0Val.TabIndex = 3
        Me.txtTMR0Val.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFile, Me.menuLanguage, Me.menuAbout})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(502, 24)
        Me.MenuStrip1.TabIndex = 16
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menuFile
        '
        Me.menuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuEsci})
        Me.menuFile.Name = "menuFile"
        Me.menuFile.Size = New System.Drawing.Size(35, 20)
        Me.menuFile.Text = "&File"
        '
        'menuEsci
        '
        Me.menuEsci.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.menuEsci.Name = "menuEsci"
        Me.menuEsci.Size = New System.Drawing.Size(152, 22)
        Me.menuEsci.Text = "&Esci"
        '
        'menuLanguage
        '
        Me.menuLanguage.Name = "menuLanguage"
        Me.menuLanguage.Size = New System.Drawing.Size(66, 20)
        Me.menuLanguage.Text = "Language"
        '
        'menuAbout
        '
        Me.menuAbout.Name = "menuAbout"
        Me.menuAbout.Size = New System.Drawing.Size(24, 20)
        Me.menuAbout.Text = "?"
        '
        'lblErrore
        '
        Me.lblErrore.Location = New System.Drawing.Point(261, 75)
        Me.lblErrore.Name = "lblErrore"
        Me.lblErrore.Size = New System.Drawing.Size(209, 19)
        Me.lblErrore.TabIndex = 17
        Me.lblErrore.Text = "lblErrore"
        '
        'lblNoteOnTMR0Preload
        '
        Me.lblNoteOnTMR0Preload.Location = New System.Drawing.Point(137, 107)
        Me.lblNoteOnTMR0Preload.Name = "lblNoteOnTMR0Preload"
        Me.lblNoteOnTMR0Preload.Size = New System.Drawing.Size(323, 39)
        Me.lblNoteOnTMR0Preload.TabIndex = 19
        Me.lblNoteOnTMR0Preload.Text = "lblNoteOnTMR0Preload"
        '
        'lblTimeObtainedMU
        '
        Me.lblTimeObtainedMU.Location = New System.Drawing.Point(230, 75)
        Me.lblTimeObtainedMU.Name = "lblTimeObtainedMU"
        Me.lblTimeObtainedMU.Size = New System.Drawing.Size(25, 18)
        Me.lblTimeObtainedMU.TabIndex = 20
        Me.lblTimeObtainedMU.Text = "mS"
        '
        'lnkCode
        '
        Me.lnkCode.Location = New System.Drawing.Point(22, 107)
        Me.lnkCode.Name = "lnkCode"
        Me.lnkCode.Size = New System.Drawing.Size(87, 25)
        Me.lnkCode.TabIndex = 8
        Me.lnkCode.Text = "lnkCode"
        Me.lnkCode.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTMR0Val)
        Me.GroupBox1.Controls.Add(Me.lnkCode)
        Me.GroupBox1.Controls.Add(Me.lblTMR0Val)
        Me.GroupBox1.Controls.Add(Me.lblTimeObtainedMU)
        Me.GroupBox1.Controls.Add(Me.lblPS)
        Me.GroupBox1.Controls.Add(Me.lblNoteOnTMR0Preload)
        Me.GroupBox1.Controls.Add(Me.cmbPS)
        Me.GroupBox1.Controls.Add(Me.lblErrore)
        Me.GroupBox1.Controls.Add(Me.trackTMR0)
        Me.GroupBox1.Controls.Add(Me.lblTimeObtained)
        Me.GroupBox1.Controls.Add(Me.txtTimeObtained)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 314)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(476, 157)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        '
        'formMain
        '
        Me.AcceptButton = Me.btnCalulate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 483)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DG1)
        Me.Controls.Add(Me.btnCalulate)
        Me.Controls.Add(Me.BtnTimeMU)
        Me.Controls.Add(Me.txtTimeWanted)
        Me.Controls.Add(Me.lblTimeWanted)
        Me.Controls.Add(Me.btnFoscMU)
        Me.Controls.Add(Me.txtFosc)
        Me.Controls.Add(Me.lblFosc)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "formMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "formMain"
        CType(Me.DG1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackTMR0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTMR0Val, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFosc As System.Windows.Forms.Label
    Friend WithEvents txtFosc As System.Windows.Forms.TextBox
    Friend WithEvents btnFoscMU As System.Windows.Forms.Button
    Friend WithEvents lblTimeWanted As System.Windows.Forms.Label
    Friend WithEvents txtTimeWanted As System.Windows.Forms.TextBox
    Friend WithEvents BtnTimeMU As System.Windows.Forms.Button
    Friend WithEvents btnCalulate As System.Windows.Forms.Button
    Friend WithEvents DG1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblTMR0Val As System.Windows.Forms.Label
    Friend WithEvents lblPS As System.Windows.Forms.Label
    Friend WithEvents cmbPS As System.Windows.Forms.ComboBox
    Friend WithEvents trackTMR0 As System.Windows.Forms.TrackBar
    Friend WithEvents txtTimeObtained As System.Windows.Forms.TextBox
    Friend WithEvents lblTimeObtained As System.Windows.Forms.Label
    Friend WithEvents txtTMR0Val As System.Windows.Forms.NumericUpDown
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents menuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEsci As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblErrore As System.Windows.Forms.Label
    Friend WithEvents lblNoteOnTMR0Preload As System.Windows.Forms.Label
    Friend WithEvents lblTimeObtainedMU As System.Windows.Forms.Label
    Friend WithEvents lnkCode As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents menuLanguage As System.Windows.Forms.ToolStripMenuItem

End Class
