<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmConnTool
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
        Me.LblServer = New System.Windows.Forms.Label()
        Me.TbxServer = New System.Windows.Forms.TextBox()
        Me.LblDbVerein = New System.Windows.Forms.Label()
        Me.TbxDbVerein = New System.Windows.Forms.TextBox()
        Me.LblDbFibu = New System.Windows.Forms.Label()
        Me.TbxDbFibu = New System.Windows.Forms.TextBox()
        Me.LblErgebnis = New System.Windows.Forms.Label()
        Me.BtnAbbrechen = New System.Windows.Forms.Button()
        Me.BtnTesten = New System.Windows.Forms.Button()
        Me.BtnSpeichern = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblServer
        '
        Me.LblServer.AutoSize = True
        Me.LblServer.Location = New System.Drawing.Point(12, 18)
        Me.LblServer.Name = "LblServer"
        Me.LblServer.Size = New System.Drawing.Size(110, 13)
        Me.LblServer.TabIndex = 0
        Me.LblServer.Text = "Server :"
        '
        'TbxServer
        '
        Me.TbxServer.Location = New System.Drawing.Point(130, 15)
        Me.TbxServer.Name = "TbxServer"
        Me.TbxServer.Size = New System.Drawing.Size(374, 20)
        Me.TbxServer.TabIndex = 1
        '
        'LblDbVerein
        '
        Me.LblDbVerein.AutoSize = True
        Me.LblDbVerein.Location = New System.Drawing.Point(12, 48)
        Me.LblDbVerein.Name = "LblDbVerein"
        Me.LblDbVerein.Size = New System.Drawing.Size(110, 13)
        Me.LblDbVerein.TabIndex = 2
        Me.LblDbVerein.Text = "Datenbank Vereine :"
        '
        'TbxDbVerein
        '
        Me.TbxDbVerein.Location = New System.Drawing.Point(130, 45)
        Me.TbxDbVerein.Name = "TbxDbVerein"
        Me.TbxDbVerein.Size = New System.Drawing.Size(374, 20)
        Me.TbxDbVerein.TabIndex = 3
        '
        'LblDbFibu
        '
        Me.LblDbFibu.AutoSize = True
        Me.LblDbFibu.Location = New System.Drawing.Point(12, 78)
        Me.LblDbFibu.Name = "LblDbFibu"
        Me.LblDbFibu.Size = New System.Drawing.Size(110, 13)
        Me.LblDbFibu.TabIndex = 4
        Me.LblDbFibu.Text = "Datenbank Fibu :"
        '
        'TbxDbFibu
        '
        Me.TbxDbFibu.Location = New System.Drawing.Point(130, 75)
        Me.TbxDbFibu.Name = "TbxDbFibu"
        Me.TbxDbFibu.Size = New System.Drawing.Size(374, 20)
        Me.TbxDbFibu.TabIndex = 5
        '
        'LblErgebnis
        '
        Me.LblErgebnis.Location = New System.Drawing.Point(12, 105)
        Me.LblErgebnis.Name = "LblErgebnis"
        Me.LblErgebnis.Size = New System.Drawing.Size(492, 44)
        Me.LblErgebnis.TabIndex = 6
        '
        'BtnAbbrechen
        '
        Me.BtnAbbrechen.Location = New System.Drawing.Point(12, 157)
        Me.BtnAbbrechen.Name = "BtnAbbrechen"
        Me.BtnAbbrechen.Size = New System.Drawing.Size(90, 30)
        Me.BtnAbbrechen.TabIndex = 7
        Me.BtnAbbrechen.Text = "Abbrechen"
        Me.BtnAbbrechen.UseVisualStyleBackColor = True
        '
        'BtnTesten
        '
        Me.BtnTesten.Location = New System.Drawing.Point(318, 157)
        Me.BtnTesten.Name = "BtnTesten"
        Me.BtnTesten.Size = New System.Drawing.Size(90, 30)
        Me.BtnTesten.TabIndex = 8
        Me.BtnTesten.Text = "Testen"
        Me.BtnTesten.UseVisualStyleBackColor = True
        '
        'BtnSpeichern
        '
        Me.BtnSpeichern.Location = New System.Drawing.Point(414, 157)
        Me.BtnSpeichern.Name = "BtnSpeichern"
        Me.BtnSpeichern.Size = New System.Drawing.Size(90, 30)
        Me.BtnSpeichern.TabIndex = 9
        Me.BtnSpeichern.Text = "Speichern"
        Me.BtnSpeichern.UseVisualStyleBackColor = True
        '
        'frmConnTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnAbbrechen
        Me.ClientSize = New System.Drawing.Size(520, 201)
        Me.Controls.Add(Me.BtnSpeichern)
        Me.Controls.Add(Me.BtnTesten)
        Me.Controls.Add(Me.BtnAbbrechen)
        Me.Controls.Add(Me.LblErgebnis)
        Me.Controls.Add(Me.TbxDbFibu)
        Me.Controls.Add(Me.LblDbFibu)
        Me.Controls.Add(Me.TbxDbVerein)
        Me.Controls.Add(Me.LblDbVerein)
        Me.Controls.Add(Me.TbxServer)
        Me.Controls.Add(Me.LblServer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConnTool"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datenbankverbindungen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblServer As System.Windows.Forms.Label
    Friend WithEvents TbxServer As System.Windows.Forms.TextBox
    Friend WithEvents LblDbVerein As System.Windows.Forms.Label
    Friend WithEvents TbxDbVerein As System.Windows.Forms.TextBox
    Friend WithEvents LblDbFibu As System.Windows.Forms.Label
    Friend WithEvents TbxDbFibu As System.Windows.Forms.TextBox
    Friend WithEvents LblErgebnis As System.Windows.Forms.Label
    Friend WithEvents BtnAbbrechen As System.Windows.Forms.Button
    Friend WithEvents BtnTesten As System.Windows.Forms.Button
    Friend WithEvents BtnSpeichern As System.Windows.Forms.Button
End Class
