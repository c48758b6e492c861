<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PrintForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LblTitel = New System.Windows.Forms.Label()
        Me.TbxVorschau = New System.Windows.Forms.TextBox()
        Me.BtnDrucken = New System.Windows.Forms.Button()
        Me.BtnSchliessen = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.SuspendLayout()
        '
        'LblTitel
        '
        Me.LblTitel.AutoSize = True
        Me.LblTitel.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitel.Location = New System.Drawing.Point(12, 9)
        Me.LblTitel.Name = "LblTitel"
        Me.LblTitel.Size = New System.Drawing.Size(150, 22)
        Me.LblTitel.TabIndex = 0
        Me.LblTitel.Text = "Sitzungsprotokoll"
        '
        'TbxVorschau
        '
        Me.TbxVorschau.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TbxVorschau.BackColor = System.Drawing.Color.White
        Me.TbxVorschau.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbxVorschau.Location = New System.Drawing.Point(16, 40)
        Me.TbxVorschau.Multiline = True
        Me.TbxVorschau.Name = "TbxVorschau"
        Me.TbxVorschau.ReadOnly = True
        Me.TbxVorschau.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TbxVorschau.Size = New System.Drawing.Size(592, 340)
        Me.TbxVorschau.TabIndex = 1
        '
        'BtnDrucken
        '
        Me.BtnDrucken.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnDrucken.Image = Global.WelviRex.My.Resources.Resources.printer_green
        Me.BtnDrucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDrucken.Location = New System.Drawing.Point(16, 392)
        Me.BtnDrucken.Name = "BtnDrucken"
        Me.BtnDrucken.Size = New System.Drawing.Size(140, 40)
        Me.BtnDrucken.TabIndex = 2
        Me.BtnDrucken.Text = "Drucken"
        Me.BtnDrucken.UseVisualStyleBackColor = True
        '
        'BtnSchliessen
        '
        Me.BtnSchliessen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSchliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnSchliessen.Location = New System.Drawing.Point(468, 392)
        Me.BtnSchliessen.Name = "BtnSchliessen"
        Me.BtnSchliessen.Size = New System.Drawing.Size(140, 40)
        Me.BtnSchliessen.TabIndex = 3
        Me.BtnSchliessen.Text = "Schliessen"
        Me.BtnSchliessen.UseVisualStyleBackColor = True
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "Sitzungsprotokoll"
        '
        'PrintForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnSchliessen
        Me.ClientSize = New System.Drawing.Size(624, 444)
        Me.Controls.Add(Me.BtnSchliessen)
        Me.Controls.Add(Me.BtnDrucken)
        Me.Controls.Add(Me.TbxVorschau)
        Me.Controls.Add(Me.LblTitel)
        Me.Name = "PrintForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Protokoll drucken"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblTitel As System.Windows.Forms.Label
    Friend WithEvents TbxVorschau As System.Windows.Forms.TextBox
    Friend WithEvents BtnDrucken As System.Windows.Forms.Button
    Friend WithEvents BtnSchliessen As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
End Class
