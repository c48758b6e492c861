<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLadeModusAbfragen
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RbtnMitglieder = New System.Windows.Forms.RadioButton()
        Me.RbtnBuchhaltung = New System.Windows.Forms.RadioButton()
        Me.RbtnBeides = New System.Windows.Forms.RadioButton()
        Me.RbtnAktJahr = New System.Windows.Forms.RadioButton()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Welche Daten sollen geladen werden?"
        '
        'RbtnMitglieder
        '
        Me.RbtnMitglieder.AutoSize = True
        Me.RbtnMitglieder.Location = New System.Drawing.Point(24, 44)
        Me.RbtnMitglieder.Name = "RbtnMitglieder"
        Me.RbtnMitglieder.Size = New System.Drawing.Size(120, 17)
        Me.RbtnMitglieder.TabIndex = 1
        Me.RbtnMitglieder.Text = "Mitgliederdaten"
        Me.RbtnMitglieder.UseVisualStyleBackColor = True
        '
        'RbtnBuchhaltung
        '
        Me.RbtnBuchhaltung.AutoSize = True
        Me.RbtnBuchhaltung.Location = New System.Drawing.Point(24, 68)
        Me.RbtnBuchhaltung.Name = "RbtnBuchhaltung"
        Me.RbtnBuchhaltung.Size = New System.Drawing.Size(120, 17)
        Me.RbtnBuchhaltung.TabIndex = 2
        Me.RbtnBuchhaltung.Text = "Buchhaltung"
        Me.RbtnBuchhaltung.UseVisualStyleBackColor = True
        '
        'RbtnBeides
        '
        Me.RbtnBeides.AutoSize = True
        Me.RbtnBeides.Checked = True
        Me.RbtnBeides.Location = New System.Drawing.Point(24, 92)
        Me.RbtnBeides.Name = "RbtnBeides"
        Me.RbtnBeides.Size = New System.Drawing.Size(200, 17)
        Me.RbtnBeides.TabIndex = 3
        Me.RbtnBeides.TabStop = True
        Me.RbtnBeides.Text = "Mitgliederdaten und Buchhaltung"
        Me.RbtnBeides.UseVisualStyleBackColor = True
        '
        'RbtnAktJahr
        '
        Me.RbtnAktJahr.AutoSize = True
        Me.RbtnAktJahr.Location = New System.Drawing.Point(24, 116)
        Me.RbtnAktJahr.Name = "RbtnAktJahr"
        Me.RbtnAktJahr.Size = New System.Drawing.Size(240, 17)
        Me.RbtnAktJahr.TabIndex = 4
        Me.RbtnAktJahr.Text = "Nur die Buchhaltung des laufenden Jahres"
        Me.RbtnAktJahr.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(214, 148)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(90, 30)
        Me.BtnOK.TabIndex = 5
        Me.BtnOK.Text = "Laden"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'frmLadeModusAbfragen
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 192)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.RbtnAktJahr)
        Me.Controls.Add(Me.RbtnBeides)
        Me.Controls.Add(Me.RbtnBuchhaltung)
        Me.Controls.Add(Me.RbtnMitglieder)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLadeModusAbfragen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lademodus"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RbtnMitglieder As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnBuchhaltung As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnBeides As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnAktJahr As System.Windows.Forms.RadioButton
    Friend WithEvents BtnOK As System.Windows.Forms.Button
End Class
