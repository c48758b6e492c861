<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnfangsBestand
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnfangsBestand))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LbxKonten = New System.Windows.Forms.ListBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.BtnQuit = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LbxZsKonto = New System.Windows.Forms.ListBox()
        Me.LbxZsBetrag = New System.Windows.Forms.ListBox()
        Me.MTbx = New System.Windows.Forms.TextBox()
        Me.TbxStichtag = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(34, 44)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(655, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Erfassen Sie hier die jeweiligen Bestände zum Beginn Ihrer Buchhaltung:"
        '
        'LbxKonten
        '
        Me.LbxKonten.FormattingEnabled = True
        Me.LbxKonten.ItemHeight = 19
        Me.LbxKonten.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.LbxKonten.Location = New System.Drawing.Point(200, 149)
        Me.LbxKonten.Name = "LbxKonten"
        Me.LbxKonten.Size = New System.Drawing.Size(268, 118)
        Me.LbxKonten.TabIndex = 2
        '
        'BtnSave
        '
        Me.BtnSave.Enabled = False
        Me.BtnSave.Image = My.Resources.Resources.save1
        Me.BtnSave.Location = New System.Drawing.Point(628, 336)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(70, 53)
        Me.BtnSave.TabIndex = 4
        Me.BtnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnNext
        '
        Me.BtnNext.Enabled = False
        Me.BtnNext.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnNext.Location = New System.Drawing.Point(540, 229)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(139, 38)
        Me.BtnNext.TabIndex = 5
        Me.BtnNext.Text = "nächstes Konto >"
        Me.ToolTip1.SetToolTip(Me.BtnNext, resources.GetString("BtnNext.ToolTip"))
        Me.BtnNext.UseVisualStyleBackColor = True
        '
        'BtnQuit
        '
        Me.BtnQuit.Image = My.Resources.Resources.delete
        Me.BtnQuit.Location = New System.Drawing.Point(27, 354)
        Me.BtnQuit.Name = "BtnQuit"
        Me.BtnQuit.Size = New System.Drawing.Size(140, 35)
        Me.BtnQuit.TabIndex = 6
        Me.BtnQuit.Text = "Abbrechen"
        Me.BtnQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnQuit.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(44, 127)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 19)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Stichtag:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(197, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 19)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Konto:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(505, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 19)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Betrag:"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(175, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(366, 19)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "(Die Kontenbezeichnungenkönnen später geändert werden)"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(98, 286)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(527, 44)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Achtung: Diese Buchungen lassen sich aus Sicherheitsgründen " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                durch den" &
    " Anwender nicht mehr ändern !"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbxZsKonto
        '
        Me.LbxZsKonto.FormattingEnabled = True
        Me.LbxZsKonto.ItemHeight = 19
        Me.LbxZsKonto.Location = New System.Drawing.Point(27, -1)
        Me.LbxZsKonto.Name = "LbxZsKonto"
        Me.LbxZsKonto.Size = New System.Drawing.Size(93, 23)
        Me.LbxZsKonto.TabIndex = 12
        Me.LbxZsKonto.Visible = False
        '
        'LbxZsBetrag
        '
        Me.LbxZsBetrag.FormattingEnabled = True
        Me.LbxZsBetrag.ItemHeight = 19
        Me.LbxZsBetrag.Location = New System.Drawing.Point(126, -1)
        Me.LbxZsBetrag.Name = "LbxZsBetrag"
        Me.LbxZsBetrag.Size = New System.Drawing.Size(99, 23)
        Me.LbxZsBetrag.TabIndex = 13
        Me.LbxZsBetrag.Visible = False
        '
        'MTbx
        '
        Me.MTbx.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTbx.Location = New System.Drawing.Point(509, 149)
        Me.MTbx.Name = "MTbx"
        Me.MTbx.Size = New System.Drawing.Size(170, 32)
        Me.MTbx.TabIndex = 15
        Me.MTbx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TbxStichtag
        '
        Me.TbxStichtag.Location = New System.Drawing.Point(47, 149)
        Me.TbxStichtag.Name = "TbxStichtag"
        Me.TbxStichtag.ReadOnly = True
        Me.TbxStichtag.Size = New System.Drawing.Size(92, 26)
        Me.TbxStichtag.TabIndex = 16
        '
        'AnfangsBestand
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(723, 407)
        Me.ControlBox = False
        Me.Controls.Add(Me.TbxStichtag)
        Me.Controls.Add(Me.MTbx)
        Me.Controls.Add(Me.LbxZsBetrag)
        Me.Controls.Add(Me.LbxZsKonto)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnQuit)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.LbxKonten)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "AnfangsBestand"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Anfangsbestände buchen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents LbxKonten As ListBox
    Friend WithEvents BtnSave As Button
    Friend WithEvents BtnNext As Button
    Friend WithEvents BtnQuit As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents LbxZsKonto As ListBox
    Friend WithEvents LbxZsBetrag As ListBox
    Friend WithEvents MTbx As TextBox
    Friend WithEvents TbxStichtag As TextBox
End Class
