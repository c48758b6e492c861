<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DruckenRechnungen
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboPrinters = New System.Windows.Forms.ComboBox()
        Me.LbxVereine = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NudAnzahl = New System.Windows.Forms.NumericUpDown()
        Me.ChbxAnlage = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.NudAnzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboPrinters
        '
        Me.cboPrinters.FormattingEnabled = True
        Me.cboPrinters.Location = New System.Drawing.Point(12, 12)
        Me.cboPrinters.Name = "cboPrinters"
        Me.cboPrinters.Size = New System.Drawing.Size(228, 21)
        Me.cboPrinters.TabIndex = 0
        '
        'LbxVereine
        '
        Me.LbxVereine.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbxVereine.FormattingEnabled = True
        Me.LbxVereine.ItemHeight = 20
        Me.LbxVereine.Location = New System.Drawing.Point(12, 39)
        Me.LbxVereine.Name = "LbxVereine"
        Me.LbxVereine.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.LbxVereine.Size = New System.Drawing.Size(498, 244)
        Me.LbxVereine.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 300)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Exemplare:"
        '
        'NudAnzahl
        '
        Me.NudAnzahl.Location = New System.Drawing.Point(90, 298)
        Me.NudAnzahl.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NudAnzahl.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudAnzahl.Name = "NudAnzahl"
        Me.NudAnzahl.Size = New System.Drawing.Size(50, 20)
        Me.NudAnzahl.TabIndex = 3
        Me.NudAnzahl.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ChbxAnlage
        '
        Me.ChbxAnlage.AutoSize = True
        Me.ChbxAnlage.Location = New System.Drawing.Point(180, 299)
        Me.ChbxAnlage.Name = "ChbxAnlage"
        Me.ChbxAnlage.Size = New System.Drawing.Size(160, 17)
        Me.ChbxAnlage.TabIndex = 4
        Me.ChbxAnlage.Text = "mit Anlage zu jeder Rechnung"
        Me.ChbxAnlage.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = Global.WelviRex.My.Resources.Resources.printer_green
        Me.Button1.Location = New System.Drawing.Point(400, 342)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 54)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Drucken"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = Global.WelviRex.My.Resources.Resources.delete
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.Location = New System.Drawing.Point(12, 342)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(110, 54)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Abbrechen"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'DruckenRechnungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(522, 408)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ChbxAnlage)
        Me.Controls.Add(Me.NudAnzahl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LbxVereine)
        Me.Controls.Add(Me.cboPrinters)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DruckenRechnungen"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Beitragsrechnungen drucken"
        CType(Me.NudAnzahl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cboPrinters As ComboBox
    Friend WithEvents LbxVereine As ListBox
    Friend WithEvents Label1 As Label
    Friend WithEvents NudAnzahl As NumericUpDown
    Friend WithEvents ChbxAnlage As CheckBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
End Class
