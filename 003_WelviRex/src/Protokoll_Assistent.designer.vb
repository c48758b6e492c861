<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Protokoll_Assistent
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Protokoll_Assistent))
        Me.Lbl1 = New System.Windows.Forms.Label()
        Me.Tbx1 = New System.Windows.Forms.TextBox()
        Me.Dtp = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SchliessenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VorhandeneProtokolleTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LbxP = New System.Windows.Forms.ListBox()
        Me.LblNo = New System.Windows.Forms.Label()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lbl1
        '
        Me.Lbl1.AutoSize = True
        Me.Lbl1.Location = New System.Drawing.Point(261, 134)
        Me.Lbl1.Name = "Lbl1"
        Me.Lbl1.Size = New System.Drawing.Size(103, 19)
        Me.Lbl1.TabIndex = 2
        Me.Lbl1.Text = "codegesteuert"
        '
        'Tbx1
        '
        Me.Tbx1.Location = New System.Drawing.Point(265, 172)
        Me.Tbx1.Name = "Tbx1"
        Me.Tbx1.Size = New System.Drawing.Size(100, 26)
        Me.Tbx1.TabIndex = 3
        '
        'Dtp
        '
        Me.Dtp.Location = New System.Drawing.Point(180, 36)
        Me.Dtp.Name = "Dtp"
        Me.Dtp.Size = New System.Drawing.Size(200, 26)
        Me.Dtp.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 19)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Datum der Sitzung"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchliessenToolStripMenuItem, Me.VorhandeneProtokolleTSMI, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1041, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SchliessenToolStripMenuItem
        '
        Me.SchliessenToolStripMenuItem.Name = "SchliessenToolStripMenuItem"
        Me.SchliessenToolStripMenuItem.Size = New System.Drawing.Size(73, 20)
        Me.SchliessenToolStripMenuItem.Text = "&Schliessen"
        '
        'VorhandeneProtokolleTSMI
        '
        Me.VorhandeneProtokolleTSMI.Name = "VorhandeneProtokolleTSMI"
        Me.VorhandeneProtokolleTSMI.Size = New System.Drawing.Size(140, 20)
        Me.VorhandeneProtokolleTSMI.Text = "&Vorhandene Protokolle"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(103, 20)
        Me.ToolStripMenuItem1.Text = "Neues Protokoll"
        '
        'LbxP
        '
        Me.LbxP.FormattingEnabled = True
        Me.LbxP.ItemHeight = 19
        Me.LbxP.Location = New System.Drawing.Point(20, 102)
        Me.LbxP.Name = "LbxP"
        Me.LbxP.Size = New System.Drawing.Size(203, 99)
        Me.LbxP.TabIndex = 7
        Me.LbxP.Visible = False
        '
        'LblNo
        '
        Me.LblNo.AutoSize = True
        Me.LblNo.Location = New System.Drawing.Point(16, 80)
        Me.LblNo.Name = "LblNo"
        Me.LblNo.Size = New System.Drawing.Size(103, 19)
        Me.LblNo.TabIndex = 8
        Me.LblNo.Text = "codegesteuert"
        Me.LblNo.Visible = False
        '
        'BtnPrint
        '
        Me.BtnPrint.Image = Global.WelviRex.My.Resources.Resources.printer_green
        Me.BtnPrint.Location = New System.Drawing.Point(609, 326)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(126, 52)
        Me.BtnPrint.TabIndex = 9
        Me.BtnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSave.Image = Global.WelviRex.My.Resources.Resources.save1
        Me.BtnSave.Location = New System.Drawing.Point(437, 326)
        Me.BtnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(126, 52)
        Me.BtnSave.TabIndex = 0
        Me.BtnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'Protokoll_Assistent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1041, 658)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.LblNo)
        Me.Controls.Add(Me.LbxP)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Dtp)
        Me.Controls.Add(Me.Tbx1)
        Me.Controls.Add(Me.Lbl1)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Protokoll_Assistent"
        Me.ShowIcon = False
        Me.Text = "Protokoll_Assistent"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnSave As Button
    Friend WithEvents Lbl1 As Label
    Friend WithEvents Tbx1 As TextBox
    Friend WithEvents Dtp As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SchliessenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VorhandeneProtokolleTSMI As ToolStripMenuItem
    Friend WithEvents LbxP As ListBox
    Friend WithEvents LblNo As Label
    Friend WithEvents BtnPrint As Button
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
End Class
