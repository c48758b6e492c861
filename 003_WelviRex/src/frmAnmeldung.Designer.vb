<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAnmeldung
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
        Me.LblName = New System.Windows.Forms.Label()
        Me.TbxName = New System.Windows.Forms.TextBox()
        Me.LblVerein = New System.Windows.Forms.Label()
        Me.TbxVerein = New System.Windows.Forms.TextBox()
        Me.LblStrasse = New System.Windows.Forms.Label()
        Me.TbxStrasse = New System.Windows.Forms.TextBox()
        Me.LblPLZ = New System.Windows.Forms.Label()
        Me.TbxPLZ = New System.Windows.Forms.TextBox()
        Me.LblOrt = New System.Windows.Forms.Label()
        Me.TbxOrt = New System.Windows.Forms.TextBox()
        Me.LblEMail = New System.Windows.Forms.Label()
        Me.TbxEMail = New System.Windows.Forms.TextBox()
        Me.LblTelefon = New System.Windows.Forms.Label()
        Me.TbxTelefon = New System.Windows.Forms.TextBox()
        Me.BtnAnmelden = New System.Windows.Forms.Button()
        Me.BtnSpäter = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Melden Sie sich für die Testversion an. Ihre Angaben werden an den Hersteller übermittelt."
        '
        'LblName
        '
        Me.LblName.AutoSize = True
        Me.LblName.Location = New System.Drawing.Point(12, 63)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(60, 13)
        Me.LblName.TabIndex = 1
        Me.LblName.Text = "Name :"
        '
        'TbxName
        '
        Me.TbxName.Location = New System.Drawing.Point(100, 60)
        Me.TbxName.Name = "TbxName"
        Me.TbxName.Size = New System.Drawing.Size(300, 20)
        Me.TbxName.TabIndex = 2
        Me.TbxName.Tag = "name"
        '
        'LblVerein
        '
        Me.LblVerein.AutoSize = True
        Me.LblVerein.Location = New System.Drawing.Point(12, 91)
        Me.LblVerein.Name = "LblVerein"
        Me.LblVerein.Size = New System.Drawing.Size(60, 13)
        Me.LblVerein.TabIndex = 3
        Me.LblVerein.Text = "Verein :"
        '
        'TbxVerein
        '
        Me.TbxVerein.Location = New System.Drawing.Point(100, 88)
        Me.TbxVerein.Name = "TbxVerein"
        Me.TbxVerein.Size = New System.Drawing.Size(300, 20)
        Me.TbxVerein.TabIndex = 4
        Me.TbxVerein.Tag = "verein"
        '
        'LblStrasse
        '
        Me.LblStrasse.AutoSize = True
        Me.LblStrasse.Location = New System.Drawing.Point(12, 119)
        Me.LblStrasse.Name = "LblStrasse"
        Me.LblStrasse.Size = New System.Drawing.Size(60, 13)
        Me.LblStrasse.TabIndex = 5
        Me.LblStrasse.Text = "Straße :"
        '
        'TbxStrasse
        '
        Me.TbxStrasse.Location = New System.Drawing.Point(100, 116)
        Me.TbxStrasse.Name = "TbxStrasse"
        Me.TbxStrasse.Size = New System.Drawing.Size(300, 20)
        Me.TbxStrasse.TabIndex = 6
        Me.TbxStrasse.Tag = "strasse"
        '
        'LblPLZ
        '
        Me.LblPLZ.AutoSize = True
        Me.LblPLZ.Location = New System.Drawing.Point(12, 147)
        Me.LblPLZ.Name = "LblPLZ"
        Me.LblPLZ.Size = New System.Drawing.Size(60, 13)
        Me.LblPLZ.TabIndex = 7
        Me.LblPLZ.Text = "PLZ :"
        '
        'TbxPLZ
        '
        Me.TbxPLZ.Location = New System.Drawing.Point(100, 144)
        Me.TbxPLZ.Name = "TbxPLZ"
        Me.TbxPLZ.Size = New System.Drawing.Size(300, 20)
        Me.TbxPLZ.TabIndex = 8
        Me.TbxPLZ.Tag = "plz"
        '
        'LblOrt
        '
        Me.LblOrt.AutoSize = True
        Me.LblOrt.Location = New System.Drawing.Point(12, 175)
        Me.LblOrt.Name = "LblOrt"
        Me.LblOrt.Size = New System.Drawing.Size(60, 13)
        Me.LblOrt.TabIndex = 9
        Me.LblOrt.Text = "Ort :"
        '
        'TbxOrt
        '
        Me.TbxOrt.Location = New System.Drawing.Point(100, 172)
        Me.TbxOrt.Name = "TbxOrt"
        Me.TbxOrt.Size = New System.Drawing.Size(300, 20)
        Me.TbxOrt.TabIndex = 10
        Me.TbxOrt.Tag = "ort"
        '
        'LblEMail
        '
        Me.LblEMail.AutoSize = True
        Me.LblEMail.Location = New System.Drawing.Point(12, 203)
        Me.LblEMail.Name = "LblEMail"
        Me.LblEMail.Size = New System.Drawing.Size(60, 13)
        Me.LblEMail.TabIndex = 11
        Me.LblEMail.Text = "Email :"
        '
        'TbxEMail
        '
        Me.TbxEMail.Location = New System.Drawing.Point(100, 200)
        Me.TbxEMail.Name = "TbxEMail"
        Me.TbxEMail.Size = New System.Drawing.Size(300, 20)
        Me.TbxEMail.TabIndex = 12
        Me.TbxEMail.Tag = "email"
        '
        'LblTelefon
        '
        Me.LblTelefon.AutoSize = True
        Me.LblTelefon.Location = New System.Drawing.Point(12, 231)
        Me.LblTelefon.Name = "LblTelefon"
        Me.LblTelefon.Size = New System.Drawing.Size(60, 13)
        Me.LblTelefon.TabIndex = 13
        Me.LblTelefon.Text = "Telefon :"
        '
        'TbxTelefon
        '
        Me.TbxTelefon.Location = New System.Drawing.Point(100, 228)
        Me.TbxTelefon.Name = "TbxTelefon"
        Me.TbxTelefon.Size = New System.Drawing.Size(300, 20)
        Me.TbxTelefon.TabIndex = 14
        Me.TbxTelefon.Tag = "telefon"
        '
        'BtnAnmelden
        '
        Me.BtnAnmelden.Location = New System.Drawing.Point(310, 264)
        Me.BtnAnmelden.Name = "BtnAnmelden"
        Me.BtnAnmelden.Size = New System.Drawing.Size(90, 30)
        Me.BtnAnmelden.TabIndex = 15
        Me.BtnAnmelden.Text = "Anmelden"
        Me.BtnAnmelden.UseVisualStyleBackColor = True
        '
        'BtnSpäter
        '
        Me.BtnSpäter.Location = New System.Drawing.Point(100, 264)
        Me.BtnSpäter.Name = "BtnSpäter"
        Me.BtnSpäter.Size = New System.Drawing.Size(90, 30)
        Me.BtnSpäter.TabIndex = 16
        Me.BtnSpäter.Text = "Später"
        Me.BtnSpäter.UseVisualStyleBackColor = True
        '
        'frmAnmeldung
        '
        Me.AcceptButton = Me.BtnAnmelden
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnSpäter
        Me.ClientSize = New System.Drawing.Size(424, 308)
        Me.Controls.Add(Me.BtnSpäter)
        Me.Controls.Add(Me.BtnAnmelden)
        Me.Controls.Add(Me.TbxTelefon)
        Me.Controls.Add(Me.LblTelefon)
        Me.Controls.Add(Me.TbxEMail)
        Me.Controls.Add(Me.LblEMail)
        Me.Controls.Add(Me.TbxOrt)
        Me.Controls.Add(Me.LblOrt)
        Me.Controls.Add(Me.TbxPLZ)
        Me.Controls.Add(Me.LblPLZ)
        Me.Controls.Add(Me.TbxStrasse)
        Me.Controls.Add(Me.LblStrasse)
        Me.Controls.Add(Me.TbxVerein)
        Me.Controls.Add(Me.LblVerein)
        Me.Controls.Add(Me.TbxName)
        Me.Controls.Add(Me.LblName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAnmeldung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Anmeldung zur Testversion"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents TbxName As System.Windows.Forms.TextBox
    Friend WithEvents LblVerein As System.Windows.Forms.Label
    Friend WithEvents TbxVerein As System.Windows.Forms.TextBox
    Friend WithEvents LblStrasse As System.Windows.Forms.Label
    Friend WithEvents TbxStrasse As System.Windows.Forms.TextBox
    Friend WithEvents LblPLZ As System.Windows.Forms.Label
    Friend WithEvents TbxPLZ As System.Windows.Forms.TextBox
    Friend WithEvents LblOrt As System.Windows.Forms.Label
    Friend WithEvents TbxOrt As System.Windows.Forms.TextBox
    Friend WithEvents LblEMail As System.Windows.Forms.Label
    Friend WithEvents TbxEMail As System.Windows.Forms.TextBox
    Friend WithEvents LblTelefon As System.Windows.Forms.Label
    Friend WithEvents TbxTelefon As System.Windows.Forms.TextBox
    Friend WithEvents BtnAnmelden As System.Windows.Forms.Button
    Friend WithEvents BtnSpäter As System.Windows.Forms.Button
End Class
