Partial Class Hauptfenster
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Btn11 As System.Windows.Forms.Button
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents LbxFeldname As System.Windows.Forms.ListBox
    Friend WithEvents Lbl116 As System.Windows.Forms.Label
    Friend WithEvents DgvFiltered As System.Windows.Forms.DataGridView
    Friend WithEvents Kassenbericht As System.Windows.Forms.TabPage
    Friend WithEvents DtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblBeginn As System.Windows.Forms.Label
    Friend WithEvents BtnPrint2 As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnBericht As System.Windows.Forms.Button
    Friend WithEvents DgvBeständeAmEnde As System.Windows.Forms.DataGridView
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents DgvKassenbericht As System.Windows.Forms.DataGridView
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents DtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Jahresabschluss As System.Windows.Forms.TabPage
    Friend WithEvents Dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents Lbl121 As System.Windows.Forms.Label
    Friend WithEvents GbxAbschluss As System.Windows.Forms.GroupBox
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents LbxVorhandeneAbschlüsse As System.Windows.Forms.ListBox
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents RbtnPrint As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnAbschluss As System.Windows.Forms.RadioButton
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents LbxYears As System.Windows.Forms.ListBox
    Friend WithEvents Prüftestat As System.Windows.Forms.TabPage
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents ChbxGeprüft As System.Windows.Forms.CheckBox
    Friend WithEvents LblPrüfvermerk As System.Windows.Forms.Label
    Friend WithEvents TbxBem As System.Windows.Forms.TextBox
    Friend WithEvents TbxPrüfer As System.Windows.Forms.TextBox
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents LbxJahr As System.Windows.Forms.ListBox
    Friend WithEvents Lbl119 As System.Windows.Forms.Label
    Friend WithEvents TpEnde2014 As System.Windows.Forms.TabPage
End Class
