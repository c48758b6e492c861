<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DruckCenter
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DruckCenter))
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPrint2 = New System.Windows.Forms.Button()
        Me.DgvPrint = New System.Windows.Forms.DataGridView()
        Me.BtnBuchungen = New System.Windows.Forms.Button()
        Me.BtnBasis = New System.Windows.Forms.Button()
        Me.BtnMitglieder = New System.Windows.Forms.Button()
        Me.BtnEinzerm = New System.Windows.Forms.Button()
        Me.Lbl10 = New System.Windows.Forms.Label()
        Me.LbxFormulare = New System.Windows.Forms.ListBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SchliessenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormulardruckereiTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.EMailTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnAbschluss = New System.Windows.Forms.Button()
        CType(Me.DgvPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.BackColor = System.Drawing.Color.LightGray
        Me.btnPrint.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Image = My.Resources.Resources.printer_green
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPrint.Location = New System.Drawing.Point(20, 672)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(266, 72)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "-mit Seiteneinrichtung-"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnPrint2
        '
        Me.btnPrint2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrint2.BackColor = System.Drawing.Color.LightGray
        Me.btnPrint2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint2.Image = My.Resources.Resources.printer_green
        Me.btnPrint2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPrint2.Location = New System.Drawing.Point(389, 672)
        Me.btnPrint2.Name = "btnPrint2"
        Me.btnPrint2.Size = New System.Drawing.Size(266, 72)
        Me.btnPrint2.TabIndex = 5
        Me.btnPrint2.Text = "-mit Drucker- und Seiteneinrichtung-"
        Me.btnPrint2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPrint2.UseVisualStyleBackColor = False
        '
        'DgvPrint
        '
        Me.DgvPrint.AllowUserToAddRows = False
        Me.DgvPrint.AllowUserToDeleteRows = False
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DgvPrint.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle33
        Me.DgvPrint.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvPrint.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DgvPrint.BackgroundColor = System.Drawing.Color.LightGoldenrodYellow
        Me.DgvPrint.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DgvPrint.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvPrint.DefaultCellStyle = DataGridViewCellStyle34
        Me.DgvPrint.Location = New System.Drawing.Point(25, 163)
        Me.DgvPrint.Name = "DgvPrint"
        Me.DgvPrint.RowHeadersVisible = False
        Me.DgvPrint.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DgvPrint.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvPrint.Size = New System.Drawing.Size(989, 475)
        Me.DgvPrint.TabIndex = 6
        Me.DgvPrint.Visible = False
        '
        'BtnBuchungen
        '
        Me.BtnBuchungen.BackColor = System.Drawing.Color.LightGray
        Me.BtnBuchungen.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuchungen.Location = New System.Drawing.Point(25, 42)
        Me.BtnBuchungen.Name = "BtnBuchungen"
        Me.BtnBuchungen.Size = New System.Drawing.Size(126, 46)
        Me.BtnBuchungen.TabIndex = 7
        Me.BtnBuchungen.Text = "Buchungen"
        Me.ToolTip1.SetToolTip(Me.BtnBuchungen, "Alle Buchungen anzeigen")
        Me.BtnBuchungen.UseVisualStyleBackColor = False
        '
        'BtnBasis
        '
        Me.BtnBasis.BackColor = System.Drawing.Color.LightGray
        Me.BtnBasis.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBasis.Location = New System.Drawing.Point(166, 42)
        Me.BtnBasis.Name = "BtnBasis"
        Me.BtnBasis.Size = New System.Drawing.Size(126, 46)
        Me.BtnBasis.TabIndex = 9
        Me.BtnBasis.Text = "Basisdaten"
        Me.ToolTip1.SetToolTip(Me.BtnBasis, "Eigene Vereinsdaten anzeigen")
        Me.BtnBasis.UseVisualStyleBackColor = False
        '
        'BtnMitglieder
        '
        Me.BtnMitglieder.BackColor = System.Drawing.Color.LightGray
        Me.BtnMitglieder.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMitglieder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnMitglieder.Location = New System.Drawing.Point(307, 42)
        Me.BtnMitglieder.Name = "BtnMitglieder"
        Me.BtnMitglieder.Size = New System.Drawing.Size(126, 46)
        Me.BtnMitglieder.TabIndex = 10
        Me.BtnMitglieder.Text = "Mitgliederdaten"
        Me.ToolTip1.SetToolTip(Me.BtnMitglieder, "Mitgliederdaten anzeigen")
        Me.BtnMitglieder.UseVisualStyleBackColor = False
        '
        'BtnEinzerm
        '
        Me.BtnEinzerm.BackColor = System.Drawing.Color.LightGray
        Me.BtnEinzerm.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEinzerm.Location = New System.Drawing.Point(589, 42)
        Me.BtnEinzerm.Name = "BtnEinzerm"
        Me.BtnEinzerm.Size = New System.Drawing.Size(126, 46)
        Me.BtnEinzerm.TabIndex = 11
        Me.BtnEinzerm.Text = "Einzerm einrichten"
        Me.ToolTip1.SetToolTip(Me.BtnEinzerm, "Erstellung einer Einzugsermächtigung")
        Me.BtnEinzerm.UseVisualStyleBackColor = False
        Me.BtnEinzerm.Visible = True
        '
        'Lbl10
        '
        Me.Lbl10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl10.AutoSize = True
        Me.Lbl10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl10.Location = New System.Drawing.Point(22, 641)
        Me.Lbl10.Name = "Lbl10"
        Me.Lbl10.Size = New System.Drawing.Size(440, 15)
        Me.Lbl10.TabIndex = 12
        Me.Lbl10.Text = "Klicken Sie in eine Zeile, um diese für die Einzugsermächtigung auszuwählen !"
        Me.Lbl10.Visible = False
        '
        'LbxFormulare
        '
        Me.LbxFormulare.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbxFormulare.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LbxFormulare.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbxFormulare.FormattingEnabled = True
        Me.LbxFormulare.ItemHeight = 19
        Me.LbxFormulare.Items.AddRange(New Object() {"Einladung(Flyer)", "Einladung(Brief)", "Newsletter", "Sitzungsprotokolle"})
        Me.LbxFormulare.Location = New System.Drawing.Point(721, 46)
        Me.LbxFormulare.Name = "LbxFormulare"
        Me.LbxFormulare.Size = New System.Drawing.Size(293, 99)
        Me.LbxFormulare.TabIndex = 13
        Me.LbxFormulare.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuStrip1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchliessenToolStripMenuItem, Me.FormulardruckereiTSMI, Me.EMailTSMI})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1028, 24)
        Me.MenuStrip1.TabIndex = 15
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SchliessenToolStripMenuItem
        '
        Me.SchliessenToolStripMenuItem.Name = "SchliessenToolStripMenuItem"
        Me.SchliessenToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.SchliessenToolStripMenuItem.Text = "&Schliessen"
        '
        'FormulardruckereiTSMI
        '
        Me.FormulardruckereiTSMI.Name = "FormulardruckereiTSMI"
        Me.FormulardruckereiTSMI.Size = New System.Drawing.Size(126, 20)
        Me.FormulardruckereiTSMI.Text = "&Formulardruckerei"
        Me.FormulardruckereiTSMI.ToolTipText = "Öffnen der Formularvorlagen"
        '
        'EMailTSMI
        '
        Me.EMailTSMI.Name = "EMailTSMI"
        Me.EMailTSMI.Size = New System.Drawing.Size(110, 20)
        Me.EMailTSMI.Text = "&E-Mail an alle"
        Me.EMailTSMI.ToolTipText = "E-Mail an alle Mitglieder"
        '
        'BtnAbschluss
        '
        Me.BtnAbschluss.BackColor = System.Drawing.Color.LightGray
        Me.BtnAbschluss.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAbschluss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnAbschluss.Location = New System.Drawing.Point(448, 42)
        Me.BtnAbschluss.Name = "BtnAbschluss"
        Me.BtnAbschluss.Size = New System.Drawing.Size(126, 46)
        Me.BtnAbschluss.TabIndex = 16
        Me.BtnAbschluss.Text = "Jahresabschlüsse"
        Me.BtnAbschluss.UseVisualStyleBackColor = False
        '
        'DruckCenter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1028, 772)
        Me.Controls.Add(Me.BtnAbschluss)
        Me.Controls.Add(Me.LbxFormulare)
        Me.Controls.Add(Me.Lbl10)
        Me.Controls.Add(Me.BtnEinzerm)
        Me.Controls.Add(Me.BtnMitglieder)
        Me.Controls.Add(Me.BtnBasis)
        Me.Controls.Add(Me.BtnBuchungen)
        Me.Controls.Add(Me.DgvPrint)
        Me.Controls.Add(Me.btnPrint2)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "DruckCenter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Druckcenter"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DgvPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPrint2 As System.Windows.Forms.Button
    Friend WithEvents DatumDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZählerstandDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VerbrauchInMDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZahlungDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZahlungsrückstandZahlungsguthabenDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DgvPrint As System.Windows.Forms.DataGridView
    Friend WithEvents BtnBuchungen As System.Windows.Forms.Button
    Friend WithEvents BtnBasis As System.Windows.Forms.Button
    Friend WithEvents BtnMitglieder As System.Windows.Forms.Button
    Friend WithEvents BtnEinzerm As System.Windows.Forms.Button
    Friend WithEvents Lbl10 As System.Windows.Forms.Label
    Friend WithEvents LbxFormulare As System.Windows.Forms.ListBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SchliessenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormulardruckereiTSMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EMailTSMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnAbschluss As System.Windows.Forms.Button
End Class
