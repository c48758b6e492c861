Partial Class Hauptfenster
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentBuchhaltung()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Hauptfenster))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DgvBeitraegeLaufendesJahr.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DgvBeitraegeLaufendesJahr.Location = New System.Drawing.Point(0, 0)
        DgvBeitraegeLaufendesJahr.Name = "DgvBeitraegeLaufendesJahr"
        DgvBeitraegeLaufendesJahr.Size = New System.Drawing.Size(766, 351)
        DgvBeitraegeLaufendesJahr.TabIndex = 2
        '
        'Zahlungseingänge_Beitragsjahr
        '
        Zahlungseingänge_Beitragsjahr.BackColor = System.Drawing.Color.Silver
        Zahlungseingänge_Beitragsjahr.Controls.Add(DgvZahlung1)
        Zahlungseingänge_Beitragsjahr.Controls.Add(Gbx3)
        Zahlungseingänge_Beitragsjahr.Controls.Add(Gbx2)
        Zahlungseingänge_Beitragsjahr.Controls.Add(Gbx1)
        Zahlungseingänge_Beitragsjahr.Location = New System.Drawing.Point(4, 24)
        Zahlungseingänge_Beitragsjahr.Name = "Zahlungseingänge_Beitragsjahr"
        Zahlungseingänge_Beitragsjahr.Size = New System.Drawing.Size(1426, 666)
        Zahlungseingänge_Beitragsjahr.TabIndex = 13
        Zahlungseingänge_Beitragsjahr.Text = "Zahlungseingänge"
        '
        'DgvZahlung1
        '
        DgvZahlung1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DgvZahlung1.Location = New System.Drawing.Point(0, 205)
        DgvZahlung1.Name = "DgvZahlung1"
        DgvZahlung1.Size = New System.Drawing.Size(240, 150)
        DgvZahlung1.TabIndex = 4
        '
        'Gbx3
        '
        Gbx3.BackColor = System.Drawing.Color.LightGray
        Gbx3.Controls.Add(Label8)
        Gbx3.Controls.Add(TbxZahlung)
        Gbx3.Controls.Add(CbxZahlung)
        Gbx3.Controls.Add(Label155)
        Gbx3.Controls.Add(BtnSave)
        Gbx3.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Gbx3.Location = New System.Drawing.Point(541, 7)
        Gbx3.Name = "Gbx3"
        Gbx3.Size = New System.Drawing.Size(392, 178)
        Gbx3.TabIndex = 2
        Gbx3.TabStop = False
        Gbx3.Text = "Betrag"
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(232, 44)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(97, 19)
        Label8.TabIndex = 7
        Label8.Text = "Zahlungs-Ist:"
        '
        'TbxZahlung
        '
        TbxZahlung.Location = New System.Drawing.Point(236, 66)
        TbxZahlung.Name = "TbxZahlung"
        TbxZahlung.Size = New System.Drawing.Size(95, 26)
        TbxZahlung.TabIndex = 6
        TbxZahlung.TextAlign = HorizontalAlignment.Right
        '
        'CbxZahlung
        '
        CbxZahlung.FormatString = "N2"
        CbxZahlung.FormattingEnabled = True
        CbxZahlung.Location = New System.Drawing.Point(30, 66)
        CbxZahlung.Name = "CbxZahlung"
        CbxZahlung.RightToLeft = RightToLeft.Yes
        CbxZahlung.Size = New System.Drawing.Size(95, 27)
        CbxZahlung.TabIndex = 5
        '
        'Label155
        '
        Label155.AutoSize = True
        Label155.Location = New System.Drawing.Point(26, 44)
        Label155.Name = "Label155"
        Label155.Size = New System.Drawing.Size(104, 19)
        Label155.TabIndex = 4
        Label155.Text = "Zahlungs-Soll:"
        '
        'BtnSave
        '
        BtnSave.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        BtnSave.Image = My.Resources.Resources.save1
        BtnSave.Location = New System.Drawing.Point(236, 122)
        BtnSave.Name = "BtnSave"
        BtnSave.Size = New System.Drawing.Size(95, 44)
        BtnSave.TabIndex = 3
        BtnSave.TextImageRelation = TextImageRelation.ImageBeforeText
        BtnSave.UseVisualStyleBackColor = True
        '
        'Gbx2
        '
        Gbx2.BackColor = System.Drawing.Color.LightGray
        Gbx2.Controls.Add(Dtp)
        Gbx2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Gbx2.Location = New System.Drawing.Point(250, 0)
        Gbx2.Name = "Gbx2"
        Gbx2.Size = New System.Drawing.Size(233, 115)
        Gbx2.TabIndex = 0
        Gbx2.TabStop = False
        Gbx2.Text = "Zahlungsdatum"
        '
        'Dtp
        '
        Dtp.CalendarForeColor = System.Drawing.Color.Black
        Dtp.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Dtp.CalendarTitleBackColor = System.Drawing.Color.LightGreen
        Dtp.Location = New System.Drawing.Point(23, 47)
        Dtp.MaxDate = New Date(2016, 10, 21, 0, 0, 0, 0)
        Dtp.MinDate = New Date(2016, 1, 1, 0, 0, 0, 0)
        Dtp.Name = "Dtp"
        Dtp.Size = New System.Drawing.Size(129, 26)
        Dtp.TabIndex = 1
        Dtp.Value = New Date(2016, 10, 21, 0, 0, 0, 0)
        '
        'Gbx1
        '
        Gbx1.BackColor = System.Drawing.Color.LightGray
        Gbx1.Controls.Add(LblVereinsnummer)
        Gbx1.Controls.Add(CbxMitglied)
        Gbx1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Gbx1.Location = New System.Drawing.Point(4, 7)
        Gbx1.Name = "Gbx1"
        Gbx1.Size = New System.Drawing.Size(233, 192)
        Gbx1.TabIndex = 0
        Gbx1.TabStop = False
        Gbx1.Text = "Mitglied"
        '
        'LblVereinsnummer
        '
        LblVereinsnummer.AutoSize = True
        LblVereinsnummer.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LblVereinsnummer.Location = New System.Drawing.Point(11, 112)
        LblVereinsnummer.Name = "LblVereinsnummer"
        LblVereinsnummer.Size = New System.Drawing.Size(0, 22)
        LblVereinsnummer.TabIndex = 3
        '
        'CbxMitglied
        '
        CbxMitglied.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CbxMitglied.FormattingEnabled = True
        CbxMitglied.Location = New System.Drawing.Point(15, 74)
        CbxMitglied.Name = "CbxMitglied"
        CbxMitglied.Size = New System.Drawing.Size(68, 30)
        CbxMitglied.TabIndex = 2
        CbxMitglied.TabStop = False
        '
        'Buchhaltung
        '
        Buchhaltung.Controls.Add(TabCtlBuchhaltung)
        Buchhaltung.Location = New System.Drawing.Point(4, 27)
        Buchhaltung.Name = "Buchhaltung"
        Buchhaltung.Padding = New Padding(3)
        Buchhaltung.Size = New System.Drawing.Size(1434, 694)
        Buchhaltung.TabIndex = 15
        Buchhaltung.Text = "Buchhaltung"
        Buchhaltung.UseVisualStyleBackColor = True
        '
        'TabCtlBuchhaltung
        '
        TabCtlBuchhaltung.Controls.Add(Konten_verwalten)
        TabCtlBuchhaltung.Controls.Add(TpBelegbuchung)
        TabCtlBuchhaltung.Controls.Add(Buchungsüberblick)
        TabCtlBuchhaltung.Controls.Add(Buko_Analyse)
        TabCtlBuchhaltung.Controls.Add(Kassenbericht)
        TabCtlBuchhaltung.Controls.Add(Jahresabschluss)
        TabCtlBuchhaltung.Controls.Add(Prüftestat)
        TabCtlBuchhaltung.Dock = DockStyle.Fill
        TabCtlBuchhaltung.Location = New System.Drawing.Point(3, 3)
        TabCtlBuchhaltung.Name = "TabCtlBuchhaltung"
        TabCtlBuchhaltung.SelectedIndex = 0
        TabCtlBuchhaltung.Size = New System.Drawing.Size(1428, 688)
        TabCtlBuchhaltung.TabIndex = 0
        '
        'Konten_verwalten
        '
        Konten_verwalten.BackColor = System.Drawing.Color.Gainsboro
        Konten_verwalten.Controls.Add(Button34)
        Konten_verwalten.Controls.Add(Label127)
        Konten_verwalten.Controls.Add(BtnUmschlüsselungAufwand)
        Konten_verwalten.Controls.Add(BtnUmschlüsselungErtrag)
        Konten_verwalten.Controls.Add(BtnUmschlüsselungBestandSpeichern)
        Konten_verwalten.Controls.Add(MyGroupBox3)
        Konten_verwalten.Controls.Add(MyGroupBox2)
        Konten_verwalten.Controls.Add(MyGroupBox1)
        Konten_verwalten.Location = New System.Drawing.Point(4, 24)
        Konten_verwalten.Name = "Konten_verwalten"
        Konten_verwalten.Size = New System.Drawing.Size(1420, 660)
        Konten_verwalten.TabIndex = 5
        Konten_verwalten.Text = "Konten verwalten"
        '
        'Button34
        '
        Button34.Location = New System.Drawing.Point(609, 62)
        Button34.Name = "Button34"
        Button34.Size = New System.Drawing.Size(203, 30)
        Button34.TabIndex = 7
        Button34.Text = "nicht belegt"
        Button34.UseVisualStyleBackColor = True
        '
        'Label127
        '
        Label127.AutoSize = True
        Label127.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label127.Location = New System.Drawing.Point(13, 11)
        Label127.Name = "Label127"
        Label127.Size = New System.Drawing.Size(1199, 44)
        Label127.TabIndex = 6
        Label127.Text = resources.GetString("Label127.Text")
        '
        'BtnUmschlüsselungAufwand
        '
        BtnUmschlüsselungAufwand.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnUmschlüsselungAufwand.Location = New System.Drawing.Point(1263, 523)
        BtnUmschlüsselungAufwand.Name = "BtnUmschlüsselungAufwand"
        BtnUmschlüsselungAufwand.Size = New System.Drawing.Size(143, 36)
        BtnUmschlüsselungAufwand.TabIndex = 5
        BtnUmschlüsselungAufwand.Text = "Speichern"
        BtnUmschlüsselungAufwand.UseVisualStyleBackColor = True
        '
        'BtnUmschlüsselungErtrag
        '
        BtnUmschlüsselungErtrag.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnUmschlüsselungErtrag.Location = New System.Drawing.Point(1263, 367)
        BtnUmschlüsselungErtrag.Name = "BtnUmschlüsselungErtrag"
        BtnUmschlüsselungErtrag.Size = New System.Drawing.Size(143, 36)
        BtnUmschlüsselungErtrag.TabIndex = 4
        BtnUmschlüsselungErtrag.Text = "Speichern"
        BtnUmschlüsselungErtrag.UseVisualStyleBackColor = True
        '
        'BtnUmschlüsselungBestandSpeichern
        '
        BtnUmschlüsselungBestandSpeichern.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnUmschlüsselungBestandSpeichern.Location = New System.Drawing.Point(1263, 210)
        BtnUmschlüsselungBestandSpeichern.Name = "BtnUmschlüsselungBestandSpeichern"
        BtnUmschlüsselungBestandSpeichern.Size = New System.Drawing.Size(143, 36)
        BtnUmschlüsselungBestandSpeichern.TabIndex = 3
        BtnUmschlüsselungBestandSpeichern.Text = "Speichern"
        BtnUmschlüsselungBestandSpeichern.UseVisualStyleBackColor = True
        '
        'MyGroupBox3
        '
        MyGroupBox3.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        MyGroupBox3.Controls.Add(DgvUmschlüsselungAufwand)
        MyGroupBox3.Location = New System.Drawing.Point(14, 421)
        MyGroupBox3.myBorderColor = System.Drawing.Color.Red
        MyGroupBox3.Name = "MyGroupBox3"
        MyGroupBox3.Size = New System.Drawing.Size(1392, 97)
        MyGroupBox3.TabIndex = 2
        MyGroupBox3.TabStop = False
        '
        'DgvUmschlüsselungAufwand
        '
        DgvUmschlüsselungAufwand.AllowUserToAddRows = False
        DgvUmschlüsselungAufwand.AllowUserToDeleteRows = False
        DgvUmschlüsselungAufwand.BackgroundColor = System.Drawing.Color.Gainsboro
        DgvUmschlüsselungAufwand.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DgvUmschlüsselungAufwand.Dock = System.Windows.Forms.DockStyle.Fill
        DgvUmschlüsselungAufwand.Location = New System.Drawing.Point(3, 18)
        DgvUmschlüsselungAufwand.Name = "DgvUmschlüsselungAufwand"
        DgvUmschlüsselungAufwand.Size = New System.Drawing.Size(1386, 76)
        DgvUmschlüsselungAufwand.TabIndex = 1
        '
        'MyGroupBox2
        '
        MyGroupBox2.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        MyGroupBox2.Controls.Add(DgvUmschlüsselungErtrag)
        MyGroupBox2.Location = New System.Drawing.Point(14, 264)
        MyGroupBox2.myBorderColor = System.Drawing.Color.Red
        MyGroupBox2.Name = "MyGroupBox2"
        MyGroupBox2.Size = New System.Drawing.Size(1392, 97)
        MyGroupBox2.TabIndex = 1
        MyGroupBox2.TabStop = False
        '
        'DgvUmschlüsselungErtrag
        '
        DgvUmschlüsselungErtrag.AllowUserToAddRows = False
        DgvUmschlüsselungErtrag.AllowUserToDeleteRows = False
        DgvUmschlüsselungErtrag.BackgroundColor = System.Drawing.Color.Gainsboro
        DgvUmschlüsselungErtrag.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DgvUmschlüsselungErtrag.Dock = System.Windows.Forms.DockStyle.Fill
        DgvUmschlüsselungErtrag.Location = New System.Drawing.Point(3, 18)
        DgvUmschlüsselungErtrag.Name = "DgvUmschlüsselungErtrag"
        DgvUmschlüsselungErtrag.Size = New System.Drawing.Size(1386, 76)
        DgvUmschlüsselungErtrag.TabIndex = 1
        '
        'MyGroupBox1
        '
        MyGroupBox1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        MyGroupBox1.Controls.Add(DgvUmschlüsselungBestand)
        MyGroupBox1.Location = New System.Drawing.Point(14, 107)
        MyGroupBox1.myBorderColor = System.Drawing.Color.Red
        MyGroupBox1.Name = "MyGroupBox1"
        MyGroupBox1.Size = New System.Drawing.Size(1392, 97)
        MyGroupBox1.TabIndex = 0
        MyGroupBox1.TabStop = False
        '
        'DgvUmschlüsselungBestand
        '
        DgvUmschlüsselungBestand.AllowUserToAddRows = False
        DgvUmschlüsselungBestand.AllowUserToDeleteRows = False
        DgvUmschlüsselungBestand.BackgroundColor = System.Drawing.Color.Gainsboro
        DgvUmschlüsselungBestand.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DgvUmschlüsselungBestand.Dock = System.Windows.Forms.DockStyle.Fill
        DgvUmschlüsselungBestand.Location = New System.Drawing.Point(3, 18)
        DgvUmschlüsselungBestand.Name = "DgvUmschlüsselungBestand"
        DgvUmschlüsselungBestand.Size = New System.Drawing.Size(1386, 76)
        DgvUmschlüsselungBestand.TabIndex = 0
        '
        'TpBelegbuchung
        '
        TpBelegbuchung.BackColor = System.Drawing.Color.Gainsboro
        TpBelegbuchung.Controls.Add(BtnBuchungenLfdJahrLaden)
        TpBelegbuchung.Controls.Add(BtnAlleBuchungenLaden)
        TpBelegbuchung.Controls.Add(GbxArtRadioBtn)
        TpBelegbuchung.Controls.Add(DgvErtrag)
        TpBelegbuchung.Controls.Add(DgvBestand)
        TpBelegbuchung.Controls.Add(DgvAufwand)
        TpBelegbuchung.Controls.Add(GbxBelege)
        TpBelegbuchung.Controls.Add(LblUnteresGrid)
        TpBelegbuchung.Controls.Add(LblOberesGrid)
        TpBelegbuchung.Location = New System.Drawing.Point(4, 24)
        TpBelegbuchung.Name = "TpBelegbuchung"
        TpBelegbuchung.Padding = New Padding(3)
        TpBelegbuchung.Size = New System.Drawing.Size(1420, 660)
        TpBelegbuchung.TabIndex = 0
        TpBelegbuchung.Text = "Belegbuchung"
        '
        'BtnBuchungenLfdJahrLaden
        '
        BtnBuchungenLfdJahrLaden.BackColor = System.Drawing.Color.DarkGray
        BtnBuchungenLfdJahrLaden.Location = New System.Drawing.Point(1271, 98)
        BtnBuchungenLfdJahrLaden.Name = "BtnBuchungenLfdJahrLaden"
        BtnBuchungenLfdJahrLaden.Size = New System.Drawing.Size(133, 31)
        BtnBuchungenLfdJahrLaden.TabIndex = 27
        BtnBuchungenLfdJahrLaden.Text = "Nur laufendes Jahr"
        BtnBuchungenLfdJahrLaden.UseVisualStyleBackColor = False
        '
        'BtnAlleBuchungenLaden
        '
        BtnAlleBuchungenLaden.BackColor = System.Drawing.Color.DarkGray
        BtnAlleBuchungenLaden.Location = New System.Drawing.Point(1271, 21)
        BtnAlleBuchungenLaden.Name = "BtnAlleBuchungenLaden"
        BtnAlleBuchungenLaden.Size = New System.Drawing.Size(133, 31)
        BtnAlleBuchungenLaden.TabIndex = 26
        BtnAlleBuchungenLaden.Text = "Alle Buchungen"
        BtnAlleBuchungenLaden.UseVisualStyleBackColor = False
        '
        'GbxArtRadioBtn
        '
        GbxArtRadioBtn.Controls.Add(RdbtnAuswahlAufheben)
        GbxArtRadioBtn.Controls.Add(RdBtnStorno)
        GbxArtRadioBtn.Controls.Add(RdBtnTausch)
        GbxArtRadioBtn.Controls.Add(RdBtnAusgabe)
        GbxArtRadioBtn.Controls.Add(RdBtnEinnahme)
        GbxArtRadioBtn.FlatStyle = FlatStyle.Flat
        GbxArtRadioBtn.Location = New System.Drawing.Point(10, 27)
        GbxArtRadioBtn.Name = "GbxArtRadioBtn"
        GbxArtRadioBtn.Size = New System.Drawing.Size(156, 254)
        GbxArtRadioBtn.TabIndex = 25
        GbxArtRadioBtn.TabStop = False
        '
        'RdbtnAuswahlAufheben
        '
        RdbtnAuswahlAufheben.AutoSize = True
        RdbtnAuswahlAufheben.Location = New System.Drawing.Point(18, 210)
        RdbtnAuswahlAufheben.Name = "RdbtnAuswahlAufheben"
        RdbtnAuswahlAufheben.Size = New System.Drawing.Size(124, 19)
        RdbtnAuswahlAufheben.TabIndex = 4
        RdbtnAuswahlAufheben.TabStop = True
        RdbtnAuswahlAufheben.Text = "Auswahl aufheben"
        RdbtnAuswahlAufheben.UseVisualStyleBackColor = True
        '
        'RdBtnStorno
        '
        RdBtnStorno.AutoSize = True
        RdBtnStorno.Location = New System.Drawing.Point(19, 137)
        RdBtnStorno.Name = "RdBtnStorno"
        RdBtnStorno.Size = New System.Drawing.Size(62, 19)
        RdBtnStorno.TabIndex = 3
        RdBtnStorno.Text = "Storno"
        RdBtnStorno.UseVisualStyleBackColor = True
        '
        'RdBtnTausch
        '
        RdBtnTausch.AutoSize = True
        RdBtnTausch.Location = New System.Drawing.Point(18, 103)
        RdBtnTausch.Name = "RdBtnTausch"
        RdBtnTausch.Size = New System.Drawing.Size(91, 19)
        RdBtnTausch.TabIndex = 2
        RdBtnTausch.Text = "Aktivtausch"
        RdBtnTausch.UseVisualStyleBackColor = True
        '
        'RdBtnAusgabe
        '
        RdBtnAusgabe.AutoSize = True
        RdBtnAusgabe.Location = New System.Drawing.Point(18, 69)
        RdBtnAusgabe.Name = "RdBtnAusgabe"
        RdBtnAusgabe.Size = New System.Drawing.Size(72, 19)
        RdBtnAusgabe.TabIndex = 1
        RdBtnAusgabe.Text = "Ausgabe"
        RdBtnAusgabe.UseVisualStyleBackColor = True
        '
        'RdBtnEinnahme
        '
        RdBtnEinnahme.AutoSize = True
        RdBtnEinnahme.Location = New System.Drawing.Point(18, 35)
        RdBtnEinnahme.Name = "RdBtnEinnahme"
        RdBtnEinnahme.Size = New System.Drawing.Size(79, 19)
        RdBtnEinnahme.TabIndex = 0
        RdBtnEinnahme.Text = "Einnahme"
        RdBtnEinnahme.UseVisualStyleBackColor = True
        '
        'DgvErtrag
        '
        DgvErtrag.BackgroundColor = System.Drawing.Color.Gainsboro
        DgvErtrag.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.NullValue = Nothing
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = DataGridViewTriState.[False]
        DgvErtrag.DefaultCellStyle = DataGridViewCellStyle6
        DgvErtrag.Location = New System.Drawing.Point(3, 523)
        DgvErtrag.Name = "DgvErtrag"
        DgvErtrag.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DgvErtrag.Size = New System.Drawing.Size(109, 166)
        DgvErtrag.TabIndex = 22
        DgvErtrag.Visible = False
        '
        'DgvBestand
        '
        DgvBestand.BackgroundColor = System.Drawing.Color.Gainsboro
        DgvBestand.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.NullValue = Nothing
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = DataGridViewTriState.[False]
        DgvBestand.DefaultCellStyle = DataGridViewCellStyle7
        DgvBestand.Location = New System.Drawing.Point(159, 311)
        DgvBestand.Name = "DgvBestand"
        DgvBestand.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DgvBestand.Size = New System.Drawing.Size(109, 177)
        DgvBestand.TabIndex = 21
        DgvBestand.Visible = False
        '
        'DgvAufwand
        '
        DgvAufwand.BackgroundColor = System.Drawing.Color.Gainsboro
        DgvAufwand.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.NullValue = Nothing
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = DataGridViewTriState.[False]
        DgvAufwand.DefaultCellStyle = DataGridViewCellStyle8
        DgvAufwand.Location = New System.Drawing.Point(3, 311)
        DgvAufwand.Name = "DgvAufwand"
        DgvAufwand.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DgvAufwand.Size = New System.Drawing.Size(109, 177)
        DgvAufwand.TabIndex = 20
        DgvAufwand.Visible = False
        '
        'GbxBelege
        '
        GbxBelege.BackColor = System.Drawing.Color.Gainsboro
        GbxBelege.Controls.Add(Label100)
        GbxBelege.Controls.Add(CbxBuText)
        GbxBelege.Controls.Add(host1)
        GbxBelege.Controls.Add(Buchungsbetrag)
        GbxBelege.Controls.Add(Label106)
        GbxBelege.Controls.Add(Label104)
        GbxBelege.Controls.Add(Label103)
        GbxBelege.Controls.Add(Label102)
        GbxBelege.Controls.Add(LblAEAuswahl)
        GbxBelege.Controls.Add(LblBAuswahl)
        GbxBelege.Controls.Add(BtnBuchen)
        GbxBelege.Controls.Add(LbxE)
        GbxBelege.Controls.Add(LbxA)
        GbxBelege.Controls.Add(LbxB)
        GbxBelege.Controls.Add(DtpBuchung)
        GbxBelege.FlatStyle = FlatStyle.Popup
        GbxBelege.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GbxBelege.Location = New System.Drawing.Point(172, 26)
        GbxBelege.Name = "GbxBelege"
        GbxBelege.Size = New System.Drawing.Size(1093, 255)
        GbxBelege.TabIndex = 19
        GbxBelege.TabStop = False
        GbxBelege.Text = "Buchungsparameter"
        '
        'Label100
        '
        Label100.AutoSize = True
        Label100.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label100.Location = New System.Drawing.Point(16, 160)
        Label100.Name = "Label100"
        Label100.Size = New System.Drawing.Size(65, 19)
        Label100.TabIndex = 31
        Label100.Text = "Vorschau"
        Label100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CbxBuText
        '
        CbxBuText.AutoCompleteMode = AutoCompleteMode.Suggest
        CbxBuText.AutoCompleteSource = AutoCompleteSource.ListItems
        CbxBuText.FormattingEnabled = True
        CbxBuText.Location = New System.Drawing.Point(21, 121)
        CbxBuText.Name = "CbxBuText"
        CbxBuText.Size = New System.Drawing.Size(344, 27)
        CbxBuText.Sorted = True
        CbxBuText.TabIndex = 2
        '
        'host1
        '
        host1.Location = New System.Drawing.Point(20, 182)
        host1.Name = "host1"
        host1.Size = New System.Drawing.Size(345, 64)
        host1.TabIndex = 3
        host1.Text = "ElementHost1"
        host1.Child = Nothing
        '
        'Buchungsbetrag
        '
        Buchungsbetrag.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Buchungsbetrag.Location = New System.Drawing.Point(228, 60)
        Buchungsbetrag.Name = "Buchungsbetrag"
        Buchungsbetrag.Size = New System.Drawing.Size(137, 26)
        Buchungsbetrag.TabIndex = 1
        Buchungsbetrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label104
        '
        Label104.AutoSize = True
        Label104.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label104.Location = New System.Drawing.Point(17, 98)
        Label104.Name = "Label104"
        Label104.Size = New System.Drawing.Size(100, 19)
        Label104.TabIndex = 16
        Label104.Text = "Buchungstext"
        Label104.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label103
        '
        Label103.AutoSize = True
        Label103.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label103.Location = New System.Drawing.Point(17, 63)
        Label103.Name = "Label103"
        Label103.Size = New System.Drawing.Size(55, 19)
        Label103.TabIndex = 14
        Label103.Text = "Betrag"
        Label103.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label102
        '
        Label102.AutoSize = True
        Label102.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label102.Location = New System.Drawing.Point(16, 28)
        Label102.Name = "Label102"
        Label102.Size = New System.Drawing.Size(93, 19)
        Label102.TabIndex = 13
        Label102.Text = "Belegdatum "
        Label102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblAEAuswahl
        '
        LblAEAuswahl.AutoSize = True
        LblAEAuswahl.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LblAEAuswahl.Location = New System.Drawing.Point(720, 13)
        LblAEAuswahl.Name = "LblAEAuswahl"
        LblAEAuswahl.Size = New System.Drawing.Size(71, 19)
        LblAEAuswahl.TabIndex = 9
        LblAEAuswahl.Text = "Label100"
        LblAEAuswahl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        LblAEAuswahl.Visible = False
        '
        'LblBAuswahl
        '
        LblBAuswahl.AutoSize = True
        LblBAuswahl.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LblBAuswahl.Location = New System.Drawing.Point(382, 13)
        LblBAuswahl.Name = "LblBAuswahl"
        LblBAuswahl.Size = New System.Drawing.Size(71, 19)
        LblBAuswahl.TabIndex = 8
        LblBAuswahl.Text = "Label100"
        LblBAuswahl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        LblBAuswahl.Visible = False
        '
        'LbxE
        '
        LbxE.FormattingEnabled = True
        LbxE.ItemHeight = 19
        LbxE.Location = New System.Drawing.Point(507, 36)
        LbxE.Name = "LbxE"
        LbxE.Size = New System.Drawing.Size(295, 213)
        LbxE.TabIndex = 3
        LbxE.Visible = False
        '
        'LbxA
        '
        LbxA.FormattingEnabled = True
        LbxA.ItemHeight = 19
        LbxA.Location = New System.Drawing.Point(724, 35)
        LbxA.Name = "LbxA"
        LbxA.Size = New System.Drawing.Size(295, 213)
        LbxA.TabIndex = 2
        LbxA.Visible = False
        '
        'LbxB
        '
        LbxB.FormattingEnabled = True
        LbxB.ItemHeight = 19
        LbxB.Location = New System.Drawing.Point(386, 35)
        LbxB.Name = "LbxB"
        LbxB.Size = New System.Drawing.Size(295, 213)
        LbxB.TabIndex = 1
        LbxB.Visible = False
        '
        'DtpBuchung
        '
        DtpBuchung.Format = DateTimePickerFormat.[Short]
        DtpBuchung.Location = New System.Drawing.Point(228, 22)
        DtpBuchung.Name = "DtpBuchung"
        DtpBuchung.Size = New System.Drawing.Size(137, 26)
        DtpBuchung.TabIndex = 0
        '
        'LblUnteresGrid
        '
        LblUnteresGrid.AutoSize = True
        LblUnteresGrid.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LblUnteresGrid.Location = New System.Drawing.Point(6, 499)
        LblUnteresGrid.Name = "LblUnteresGrid"
        LblUnteresGrid.Size = New System.Drawing.Size(71, 19)
        LblUnteresGrid.TabIndex = 16
        LblUnteresGrid.Text = "Label101"
        LblUnteresGrid.Visible = False
        '
        'LblOberesGrid
        '
        LblOberesGrid.AutoSize = True
        LblOberesGrid.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LblOberesGrid.Location = New System.Drawing.Point(6, 284)
        LblOberesGrid.Name = "LblOberesGrid"
        LblOberesGrid.Size = New System.Drawing.Size(71, 19)
        LblOberesGrid.TabIndex = 15
        LblOberesGrid.Text = "Label100"
        LblOberesGrid.Visible = False
        '
        'Buchungsüberblick
        '
        Buchungsüberblick.BackColor = System.Drawing.Color.Gainsboro
        Buchungsüberblick.Controls.Add(SplitContainer3)
        Buchungsüberblick.Location = New System.Drawing.Point(4, 24)
        Buchungsüberblick.Name = "Buchungsüberblick"
        Buchungsüberblick.Padding = New Padding(3)
        Buchungsüberblick.Size = New System.Drawing.Size(1420, 660)
        Buchungsüberblick.TabIndex = 1
        Buchungsüberblick.Text = "Buchungsüberblick"
        '
        'SplitContainer3
        '
        SplitContainer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        SplitContainer3.Dock = DockStyle.Fill
        SplitContainer3.FixedPanel = FixedPanel.Panel1
        SplitContainer3.Location = New System.Drawing.Point(3, 3)
        SplitContainer3.Name = "SplitContainer3"
        SplitContainer3.Orientation = Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        SplitContainer3.Panel1.Controls.Add(SplitContainer4)
        SplitContainer3.Panel1MinSize = 103
        '
        'SplitContainer3.Panel2
        '
        SplitContainer3.Panel2.Controls.Add(Lbl120)
        SplitContainer3.Panel2.Controls.Add(DgvAlle)
        SplitContainer3.Size = New System.Drawing.Size(1414, 654)
        SplitContainer3.SplitterDistance = 180
        SplitContainer3.SplitterWidth = 25
        SplitContainer3.TabIndex = 11
        '
        'SplitContainer4
        '
        SplitContainer4.BackColor = System.Drawing.Color.Gainsboro
        SplitContainer4.Dock = DockStyle.Fill
        SplitContainer4.FixedPanel = FixedPanel.Panel1
        SplitContainer4.Location = New System.Drawing.Point(0, 0)
        SplitContainer4.Name = "SplitContainer4"
        SplitContainer4.Orientation = Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        SplitContainer4.Panel1.BackColor = System.Drawing.Color.Gainsboro
        SplitContainer4.Panel1.Controls.Add(LblVorschau)
        '
        'SplitContainer4.Panel2
        '
        SplitContainer4.Panel2.Controls.Add(DgvZoom)
        SplitContainer4.Size = New System.Drawing.Size(1414, 180)
        SplitContainer4.SplitterDistance = 35
        SplitContainer4.TabIndex = 0
        '
        'LblVorschau
        '
        LblVorschau.AutoSize = True
        LblVorschau.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LblVorschau.Location = New System.Drawing.Point(3, 6)
        LblVorschau.Name = "LblVorschau"
        LblVorschau.Size = New System.Drawing.Size(134, 22)
        LblVorschau.TabIndex = 10
        LblVorschau.Text = "Zeilenvorschau"
        LblVorschau.Visible = False
        '
        'DgvZoom
        '
        DgvZoom.BackgroundColor = System.Drawing.Color.Gainsboro
        DgvZoom.BorderStyle = BorderStyle.Fixed3D
        DgvZoom.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DgvZoom.Dock = DockStyle.Fill
        DgvZoom.Location = New System.Drawing.Point(0, 0)
        DgvZoom.Name = "DgvZoom"
        DgvZoom.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DgvZoom.Size = New System.Drawing.Size(1414, 141)
        DgvZoom.TabIndex = 9
        DgvZoom.Visible = False
        '
        'Lbl120
        '
        Lbl120.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Lbl120.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl120.Location = New System.Drawing.Point(502, 178)
        Lbl120.Name = "Lbl120"
        Lbl120.Size = New System.Drawing.Size(228, 39)
        Lbl120.TabIndex = 7
        Lbl120.Text = "Codegesteuert..."
        Lbl120.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl120.Visible = False
        '
        'DgvAlle
        '
        DgvAlle.BackgroundColor = System.Drawing.Color.Gainsboro
        DgvAlle.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DgvAlle.Dock = DockStyle.Fill
        DgvAlle.Location = New System.Drawing.Point(0, 0)
        DgvAlle.Name = "DgvAlle"
        DgvAlle.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DgvAlle.Size = New System.Drawing.Size(1414, 449)
        DgvAlle.TabIndex = 8
        DgvAlle.Visible = False
        '
        'Buko_Analyse
        '
        Buko_Analyse.BackColor = System.Drawing.Color.Gainsboro
        Buko_Analyse.Controls.Add(Button35)
        Buko_Analyse.Controls.Add(GbxStatementEingabe)
        Buko_Analyse.Controls.Add(BtnFullScreen)
        Buko_Analyse.Controls.Add(Label121)
        Buko_Analyse.Controls.Add(LbxFunktionen)
        Buko_Analyse.Controls.Add(Label118)
        Buko_Analyse.Controls.Add(GbxOperatoren)
        Buko_Analyse.Controls.Add(Label116)
        Buko_Analyse.Controls.Add(LbxFeldname)
        Buko_Analyse.Controls.Add(Lbl116)
        Buko_Analyse.Controls.Add(DgvFiltered)
        Buko_Analyse.Location = New System.Drawing.Point(4, 24)
        Buko_Analyse.Name = "Buko_Analyse"
        Buko_Analyse.Size = New System.Drawing.Size(1420, 660)
        Buko_Analyse.TabIndex = 2
        Buko_Analyse.Text = "Buchungsanalyse"
        '
        'Button35
        '
        Button35.Location = New System.Drawing.Point(8, 280)
        Button35.Name = "Button35"
        Button35.Size = New System.Drawing.Size(117, 25)
        Button35.TabIndex = 36
        Button35.Text = "Tabellenname einfügen"
        Button35.UseVisualStyleBackColor = True
        '
        'GbxStatementEingabe
        '
        GbxStatementEingabe.BackgroundImageLayout = ImageLayout.Center
        GbxStatementEingabe.Controls.Add(Button33)
        GbxStatementEingabe.Controls.Add(TbxAusdruck)
        GbxStatementEingabe.Controls.Add(Button12)
        GbxStatementEingabe.Controls.Add(Label117)
        GbxStatementEingabe.Controls.Add(TbxFunctions)
        GbxStatementEingabe.Controls.Add(BtnFunction)
        GbxStatementEingabe.Controls.Add(BtnFree)
        GbxStatementEingabe.Controls.Add(TbxFree)
        GbxStatementEingabe.Controls.Add(BtnFilter)
        GbxStatementEingabe.Location = New System.Drawing.Point(694, 46)
        GbxStatementEingabe.Name = "GbxStatementEingabe"
        GbxStatementEingabe.Size = New System.Drawing.Size(713, 251)
        GbxStatementEingabe.TabIndex = 35
        GbxStatementEingabe.TabStop = False
        '
        'Button33
        '
        Button33.Location = New System.Drawing.Point(383, 149)
        Button33.Name = "Button33"
        Button33.Size = New System.Drawing.Size(149, 25)
        Button33.TabIndex = 35
        Button33.Text = "Reset"
        Button33.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Button12.Location = New System.Drawing.Point(13, 149)
        Button12.Name = "Button12"
        Button12.Size = New System.Drawing.Size(149, 25)
        Button12.TabIndex = 34
        Button12.Text = "Tabellenname einfügen"
        Button12.UseVisualStyleBackColor = True
        '
        'Label117
        '
        Label117.AutoSize = True
        Label117.Location = New System.Drawing.Point(12, 37)
        Label117.Name = "Label117"
        Label117.Size = New System.Drawing.Size(66, 15)
        Label117.TabIndex = 22
        Label117.Text = "Ausdruck:"
        '
        'TbxFunctions
        '
        TbxFunctions.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TbxFunctions.Location = New System.Drawing.Point(12, 121)
        TbxFunctions.Name = "TbxFunctions"
        TbxFunctions.Size = New System.Drawing.Size(520, 22)
        TbxFunctions.TabIndex = 32
        '
        'BtnFullScreen
        '
        BtnFullScreen.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        BtnFullScreen.Location = New System.Drawing.Point(1326, 1202)
        BtnFullScreen.Name = "BtnFullScreen"
        BtnFullScreen.Size = New System.Drawing.Size(91, 25)
        BtnFullScreen.TabIndex = 33
        BtnFullScreen.Text = "Vollbild"
        BtnFullScreen.UseVisualStyleBackColor = True
        '
        'Label121
        '
        Label121.AutoSize = True
        Label121.Location = New System.Drawing.Point(5, 17)
        Label121.Name = "Label121"
        Label121.Size = New System.Drawing.Size(74, 15)
        Label121.TabIndex = 26
        Label121.Text = "Funktionen:"
        Label121.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbxFunktionen
        '
        LbxFunktionen.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LbxFunktionen.FormattingEnabled = True
        LbxFunktionen.ItemHeight = 19
        LbxFunktionen.Items.AddRange(New Object() {"AVG", "COUNT", "FROM", "ISNULL" & Global.Microsoft.VisualBasic.ChrW(9), "LEN", "LIF", "MAX", "MIN", "SELECT", "SUM", "WHERE"})
        LbxFunktionen.Location = New System.Drawing.Point(8, 46)
        LbxFunktionen.Name = "LbxFunktionen"
        LbxFunktionen.Size = New System.Drawing.Size(117, 232)
        LbxFunktionen.Sorted = True
        LbxFunktionen.TabIndex = 25
        '
        'Label118
        '
        Label118.AutoSize = True
        Label118.Location = New System.Drawing.Point(132, 18)
        Label118.Name = "Label118"
        Label118.Size = New System.Drawing.Size(74, 15)
        Label118.TabIndex = 24
        Label118.Text = "Operatoren:"
        '
        'GbxOperatoren
        '
        GbxOperatoren.BackColor = System.Drawing.SystemColors.Control
        GbxOperatoren.Controls.Add(Button23)
        GbxOperatoren.Controls.Add(Button24)
        GbxOperatoren.Controls.Add(Button25)
        GbxOperatoren.Controls.Add(Button18)
        GbxOperatoren.Controls.Add(Button19)
        GbxOperatoren.Controls.Add(Button20)
        GbxOperatoren.Controls.Add(Button21)
        GbxOperatoren.Controls.Add(Button11)
        GbxOperatoren.Controls.Add(Button13)
        GbxOperatoren.Controls.Add(Button14)
        GbxOperatoren.Controls.Add(Button15)
        GbxOperatoren.Controls.Add(Button16)
        GbxOperatoren.Controls.Add(Button17)
        GbxOperatoren.Controls.Add(Button22)
        GbxOperatoren.Controls.Add(Button26)
        GbxOperatoren.Controls.Add(Button27)
        GbxOperatoren.Controls.Add(Button28)
        GbxOperatoren.Controls.Add(Button29)
        GbxOperatoren.Controls.Add(Button30)
        GbxOperatoren.Controls.Add(Button31)
        GbxOperatoren.Controls.Add(Button32)
        GbxOperatoren.Controls.Add(Btn11)
        GbxOperatoren.Location = New System.Drawing.Point(135, 46)
        GbxOperatoren.Name = "GbxOperatoren"
        GbxOperatoren.Size = New System.Drawing.Size(262, 262)
        GbxOperatoren.TabIndex = 23
        GbxOperatoren.TabStop = False
        GbxOperatoren.Text = " "
        '
        'Button23
        '
        Button23.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button23.Location = New System.Drawing.Point(186, 214)
        Button23.Name = "Button23"
        Button23.Size = New System.Drawing.Size(69, 45)
        Button23.TabIndex = 21
        Button23.Text = "NOT"
        Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Button24.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button24.Location = New System.Drawing.Point(108, 214)
        Button24.Name = "Button24"
        Button24.Size = New System.Drawing.Size(72, 45)
        Button24.TabIndex = 20
        Button24.Text = "IN"
        Button24.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Button25.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button25.Location = New System.Drawing.Point(6, 214)
        Button25.Name = "Button25"
        Button25.Size = New System.Drawing.Size(96, 45)
        Button25.TabIndex = 19
        Button25.Text = "LIKE"
        Button25.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Button18.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button18.Location = New System.Drawing.Point(186, 163)
        Button18.Name = "Button18"
        Button18.Size = New System.Drawing.Size(69, 45)
        Button18.TabIndex = 18
        Button18.Text = "AND"
        Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Button19.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button19.Location = New System.Drawing.Point(108, 163)
        Button19.Name = "Button19"
        Button19.Size = New System.Drawing.Size(72, 45)
        Button19.TabIndex = 17
        Button19.Text = "OR"
        Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Button20.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button20.Location = New System.Drawing.Point(57, 163)
        Button20.Name = "Button20"
        Button20.Size = New System.Drawing.Size(45, 45)
        Button20.TabIndex = 16
        Button20.Text = "'"
        Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Button21.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button21.Location = New System.Drawing.Point(6, 163)
        Button21.Name = "Button21"
        Button21.Size = New System.Drawing.Size(45, 45)
        Button21.TabIndex = 15
        Button21.Text = "#"
        Button21.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Button11.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button11.Location = New System.Drawing.Point(210, 112)
        Button11.Name = "Button11"
        Button11.Size = New System.Drawing.Size(45, 45)
        Button11.TabIndex = 14
        Button11.Text = "="
        Button11.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Button13.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button13.Location = New System.Drawing.Point(159, 112)
        Button13.Name = "Button13"
        Button13.Size = New System.Drawing.Size(45, 45)
        Button13.TabIndex = 13
        Button13.Text = "]"
        Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Button14.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button14.Location = New System.Drawing.Point(108, 112)
        Button14.Name = "Button14"
        Button14.Size = New System.Drawing.Size(45, 45)
        Button14.TabIndex = 12
        Button14.Text = "["
        Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Button15.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button15.Location = New System.Drawing.Point(57, 112)
        Button15.Name = "Button15"
        Button15.Size = New System.Drawing.Size(45, 45)
        Button15.TabIndex = 11
        Button15.Text = ")"
        Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Button16.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button16.Location = New System.Drawing.Point(6, 112)
        Button16.Name = "Button16"
        Button16.Size = New System.Drawing.Size(45, 45)
        Button16.TabIndex = 10
        Button16.Text = "("
        Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Button17.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button17.Location = New System.Drawing.Point(210, 61)
        Button17.Name = "Button17"
        Button17.Size = New System.Drawing.Size(45, 45)
        Button17.TabIndex = 9
        Button17.Text = "< >"
        Button17.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Button22.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button22.Location = New System.Drawing.Point(159, 61)
        Button22.Name = "Button22"
        Button22.Size = New System.Drawing.Size(45, 45)
        Button22.TabIndex = 8
        Button22.Text = ">="
        Button22.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Button26.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button26.Location = New System.Drawing.Point(108, 61)
        Button26.Name = "Button26"
        Button26.Size = New System.Drawing.Size(45, 45)
        Button26.TabIndex = 7
        Button26.Text = "<="
        Button26.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Button27.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button27.Location = New System.Drawing.Point(57, 61)
        Button27.Name = "Button27"
        Button27.Size = New System.Drawing.Size(45, 45)
        Button27.TabIndex = 6
        Button27.Text = ">"
        Button27.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Button28.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button28.Location = New System.Drawing.Point(6, 61)
        Button28.Name = "Button28"
        Button28.Size = New System.Drawing.Size(45, 45)
        Button28.TabIndex = 5
        Button28.Text = "<"
        Button28.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Button29.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button29.Location = New System.Drawing.Point(210, 10)
        Button29.Name = "Button29"
        Button29.Size = New System.Drawing.Size(45, 45)
        Button29.TabIndex = 4
        Button29.Text = "%"
        Button29.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Button30.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button30.Location = New System.Drawing.Point(159, 10)
        Button30.Name = "Button30"
        Button30.Size = New System.Drawing.Size(45, 45)
        Button30.TabIndex = 3
        Button30.Text = "*"
        Button30.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Button31.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button31.Location = New System.Drawing.Point(108, 10)
        Button31.Name = "Button31"
        Button31.Size = New System.Drawing.Size(45, 45)
        Button31.TabIndex = 2
        Button31.Text = "/"
        Button31.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Button32.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button32.Location = New System.Drawing.Point(57, 10)
        Button32.Name = "Button32"
        Button32.Size = New System.Drawing.Size(45, 45)
        Button32.TabIndex = 1
        Button32.Text = "-"
        Button32.UseVisualStyleBackColor = True
        '
        'Btn11
        '
        Btn11.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn11.Location = New System.Drawing.Point(6, 10)
        Btn11.Name = "Btn11"
        Btn11.Size = New System.Drawing.Size(45, 45)
        Btn11.TabIndex = 0
        Btn11.Text = "+"
        Btn11.UseVisualStyleBackColor = True
        '
        'Label116
        '
        Label116.AutoSize = True
        Label116.Location = New System.Drawing.Point(400, 18)
        Label116.Name = "Label116"
        Label116.Size = New System.Drawing.Size(65, 15)
        Label116.TabIndex = 8
        Label116.Text = "Feldname  "
        Label116.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbxFeldname
        '
        LbxFeldname.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LbxFeldname.FormattingEnabled = True
        LbxFeldname.ItemHeight = 19
        LbxFeldname.Location = New System.Drawing.Point(403, 46)
        LbxFeldname.Name = "LbxFeldname"
        LbxFeldname.Size = New System.Drawing.Size(269, 270)
        LbxFeldname.TabIndex = 7
        '
        'Lbl116
        '
        Lbl116.AutoSize = True
        Lbl116.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl116.Location = New System.Drawing.Point(540, 7)
        Lbl116.Name = "Lbl116"
        Lbl116.Size = New System.Drawing.Size(201, 31)
        Lbl116.TabIndex = 6
        Lbl116.Text = "Codegesteuert..."
        Lbl116.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl116.Visible = False
        '
        'DgvFiltered
        '
        DgvFiltered.Anchor = CType((((AnchorStyles.Top Or AnchorStyles.Bottom) Or AnchorStyles.Left) Or AnchorStyles.Right), AnchorStyles)
        DgvFiltered.BackgroundColor = System.Drawing.Color.Gainsboro
        DgvFiltered.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DgvFiltered.Location = New System.Drawing.Point(0, 328)
        DgvFiltered.Name = "DgvFiltered"
        DgvFiltered.Size = New System.Drawing.Size(1420, 846)
        DgvFiltered.TabIndex = 3
        '
        'Kassenbericht
        '
        Kassenbericht.BackColor = System.Drawing.Color.Gainsboro
        Kassenbericht.Controls.Add(DtpFrom)
        Kassenbericht.Controls.Add(LblBeginn)
        Kassenbericht.Controls.Add(BtnPrint2)
        Kassenbericht.Controls.Add(BtnPrint)
        Kassenbericht.Controls.Add(BtnBericht)
        Kassenbericht.Controls.Add(DgvBeständeAmEnde)
        Kassenbericht.Controls.Add(Label132)
        Kassenbericht.Controls.Add(DgvKassenbericht)
        Kassenbericht.Controls.Add(Label133)
        Kassenbericht.Controls.Add(DtpTo)
        Kassenbericht.Controls.Add(Label134)
        Kassenbericht.Controls.Add(Label135)
        Kassenbericht.Location = New System.Drawing.Point(4, 24)
        Kassenbericht.Name = "Kassenbericht"
        Kassenbericht.Size = New System.Drawing.Size(1420, 660)
        Kassenbericht.TabIndex = 6
        Kassenbericht.Text = "Kassenbericht"
        '
        'DtpFrom
        '
        DtpFrom.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DtpFrom.Location = New System.Drawing.Point(211, 18)
        DtpFrom.Name = "DtpFrom"
        DtpFrom.Size = New System.Drawing.Size(200, 26)
        DtpFrom.TabIndex = 24
        '
        'LblBeginn
        '
        LblBeginn.AutoSize = True
        LblBeginn.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LblBeginn.Location = New System.Drawing.Point(207, 22)
        LblBeginn.Name = "LblBeginn"
        LblBeginn.Size = New System.Drawing.Size(100, 22)
        LblBeginn.TabIndex = 23
        LblBeginn.Text = "01.01.2010"
        '
        'BtnPrint2
        '
        BtnPrint2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BtnPrint2.Location = New System.Drawing.Point(491, 76)
        BtnPrint2.Name = "BtnPrint2"
        BtnPrint2.Size = New System.Drawing.Size(162, 56)
        BtnPrint2.TabIndex = 22
        BtnPrint2.Text = "Drucken " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(mit Drucker- und Seiteneinrichtung)"
        BtnPrint2.UseVisualStyleBackColor = True
        '
        'BtnPrint
        '
        BtnPrint.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BtnPrint.Location = New System.Drawing.Point(257, 76)
        BtnPrint.Name = "BtnPrint"
        BtnPrint.Size = New System.Drawing.Size(162, 56)
        BtnPrint.TabIndex = 21
        BtnPrint.Text = "Drucken    " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(mit Seiteneinrichtung)"
        BtnPrint.UseVisualStyleBackColor = True
        '
        'BtnBericht
        '
        BtnBericht.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BtnBericht.Location = New System.Drawing.Point(23, 76)
        BtnBericht.Name = "BtnBericht"
        BtnBericht.Size = New System.Drawing.Size(162, 56)
        BtnBericht.TabIndex = 19
        BtnBericht.Text = "Bericht erstellen"
        BtnBericht.UseVisualStyleBackColor = True
        '
        'DgvBeständeAmEnde
        '
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        DgvBeständeAmEnde.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        DgvBeständeAmEnde.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Left) Or AnchorStyles.Right), AnchorStyles)
        DgvBeständeAmEnde.BackgroundColor = System.Drawing.Color.Gainsboro
    End Sub

End Class
