<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrüfVermerk
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrüfVermerk))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblJahr = New System.Windows.Forms.Label()
        Me.LblPrüfer = New System.Windows.Forms.Label()
        Me.LblBemerkungen = New System.Windows.Forms.Label()
        Me.BtnQuit = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(90, 83)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Jahr :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(90, 120)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 22)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Prüfer/in :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(90, 157)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 22)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Bemerkungen :"
        '
        'LblJahr
        '
        Me.LblJahr.AutoSize = True
        Me.LblJahr.Location = New System.Drawing.Point(269, 83)
        Me.LblJahr.Name = "LblJahr"
        Me.LblJahr.Size = New System.Drawing.Size(128, 22)
        Me.LblJahr.TabIndex = 3
        Me.LblJahr.Text = "Codegesteuert"
        '
        'LblPrüfer
        '
        Me.LblPrüfer.AutoSize = True
        Me.LblPrüfer.Location = New System.Drawing.Point(269, 120)
        Me.LblPrüfer.Name = "LblPrüfer"
        Me.LblPrüfer.Size = New System.Drawing.Size(128, 22)
        Me.LblPrüfer.TabIndex = 4
        Me.LblPrüfer.Text = "Codegesteuert"
        '
        'LblBemerkungen
        '
        Me.LblBemerkungen.Location = New System.Drawing.Point(269, 157)
        Me.LblBemerkungen.MaximumSize = New System.Drawing.Size(340, 200)
        Me.LblBemerkungen.Name = "LblBemerkungen"
        Me.LblBemerkungen.Size = New System.Drawing.Size(338, 200)
        Me.LblBemerkungen.TabIndex = 5
        Me.LblBemerkungen.Text = "Codegesteuert"
        '
        'BtnQuit
        '
        Me.BtnQuit.Location = New System.Drawing.Point(94, 399)
        Me.BtnQuit.Name = "BtnQuit"
        Me.BtnQuit.Size = New System.Drawing.Size(148, 46)
        Me.BtnQuit.TabIndex = 6
        Me.BtnQuit.Text = "Werte ändern"
        Me.BtnQuit.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Image = Global.WelviRex.My.Resources.Resources.save1
        Me.BtnOK.Location = New System.Drawing.Point(459, 399)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(148, 46)
        Me.BtnOK.TabIndex = 7
        Me.BtnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'PrüfVermerk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 467)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnQuit)
        Me.Controls.Add(Me.LblBemerkungen)
        Me.Controls.Add(Me.LblPrüfer)
        Me.Controls.Add(Me.LblJahr)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrüfVermerk"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PrüfVermerk"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents LblJahr As Label
    Friend WithEvents LblPrüfer As Label
    Friend WithEvents LblBemerkungen As Label
    Friend WithEvents BtnQuit As Button
    Friend WithEvents BtnOK As Button
End Class
