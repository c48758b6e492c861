<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRechnungsarchiv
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
        Me.DgvArchiv = New System.Windows.Forms.DataGridView()
        Me.LblHinweis = New System.Windows.Forms.Label()
        CType(Me.DgvArchiv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgvArchiv
        '
        Me.DgvArchiv.AllowUserToAddRows = False
        Me.DgvArchiv.AllowUserToDeleteRows = False
        Me.DgvArchiv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvArchiv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvArchiv.Location = New System.Drawing.Point(0, 30)
        Me.DgvArchiv.Name = "DgvArchiv"
        Me.DgvArchiv.ReadOnly = True
        Me.DgvArchiv.Size = New System.Drawing.Size(984, 531)
        Me.DgvArchiv.TabIndex = 0
        '
        'LblHinweis
        '
        Me.LblHinweis.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblHinweis.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHinweis.Location = New System.Drawing.Point(0, 0)
        Me.LblHinweis.Name = "LblHinweis"
        Me.LblHinweis.Size = New System.Drawing.Size(984, 30)
        Me.LblHinweis.TabIndex = 1
        Me.LblHinweis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmRechnungsarchiv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.DgvArchiv)
        Me.Controls.Add(Me.LblHinweis)
        Me.Name = "FrmRechnungsarchiv"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rechnungsarchiv"
        CType(Me.DgvArchiv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DgvArchiv As DataGridView
    Friend WithEvents LblHinweis As Label
End Class
