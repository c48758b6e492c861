Partial Class Hauptfenster
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Sie erstellt alle Steuerelemente; InitializeComponentAlteSeiten und InitializeComponentBuchhaltung setzen einen Teil ihrer Eigenschaften.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Hauptfenster))
        Me.PLZBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.VereinsnummerDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.AdresseZeile1DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GesamtJDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NCZDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HCSDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GesamtHCZDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GesamtUVDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BeitragGesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GesamtKZuDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GuthabenDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SonstigeVerDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GutschriftenDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZahlungssollDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZahlungszielDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChbxWertAnzeigen = New System.Windows.Forms.CheckBox()
        Me.ChbxWerteÜberprüft = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.TSSDatensicherung_planen = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBDatensicherung_planen = New System.Windows.Forms.ToolStripButton()
        Me.TSSDatensicherung_jetzt = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBDatensicherung_jetzt = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.TSLVersion = New System.Windows.Forms.ToolStripLabel()
        Me.PgBar1 = New System.Windows.Forms.ProgressBar()
        Me.TSS8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBtn8 = New System.Windows.Forms.ToolStripButton()
        Me.TSDropDownBtn_RechnungsArchiv = New System.Windows.Forms.ToolStripDropDownButton()
        Me.RechnungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2009 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2010 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2011 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2012 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2013 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2014 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2015 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2016 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2017 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2018 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2019 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2020 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabCtl = New System.Windows.Forms.TabControl()
        Me.Mitgliederbestand = New System.Windows.Forms.TabPage()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DgvMitglieder = New System.Windows.Forms.DataGridView()
        Me.Mitgliedsdaten_ändern = New System.Windows.Forms.TabPage()
        Me.GbxMitglieder = New System.Windows.Forms.GroupBox()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.TbxVereinsNummer = New System.Windows.Forms.TextBox()
        Me.LbxPLZOrte1 = New System.Windows.Forms.ListBox()
        Me.BtnBVDelete = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.TbxVereinsAnzahlK = New System.Windows.Forms.TextBox()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.TbxVereinsAnzahlJ = New System.Windows.Forms.TextBox()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.TbxVereinsAnzahlE = New System.Windows.Forms.TextBox()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.TbxVereinsEMail = New System.Windows.Forms.TextBox()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.TbxVereinsBIC = New System.Windows.Forms.TextBox()
        Me.TbxVereinsIBAN = New System.Windows.Forms.TextBox()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.TbxVereinsKtoNr = New System.Windows.Forms.TextBox()
        Me.TbxVereinsBLZ = New System.Windows.Forms.TextBox()
        Me.TbxVereinsBankname = New System.Windows.Forms.TextBox()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.Label145 = New Label()
        Me.Label146 = New Label()
        Me.Label147 = New Label()
        Me.TbxVereinsVertreter = New TextBox()
        Me.TbxVereinsOrt = New TextBox()
        Me.TbxVereinsPLZ = New TextBox()
        Me.TbxVereinsStrasse = New TextBox()
        Me.TbxVereinsName = New TextBox()
        Me.Label105 = New Label()
        Me.Lbl9 = New Label()
        Me.CBxM = New ComboBox()
        Me.Neuaufnahme = New TabPage()
        Me.GbxNeu = New GroupBox()
        Me.Label123 = New Label()
        Me.TbxNeuVereinsnummer = New TextBox()
        Me.LbxPLZOrte = New ListBox()
        Me.ChBxBV = New CheckBox()
        Me.TbxNeuEMail = New TextBox()
        Me.TbxNeuBIC = New TextBox()
        Me.TbxNeuIBAN = New TextBox()
        Me.TbxNeuBLZ = New TextBox()
        Me.TbxNeuKtoNr = New TextBox()
        Me.TbxNeuBank = New TextBox()
        Me.Label6 = New Label()
        Me.Label5 = New Label()
        Me.Label4 = New Label()
        Me.Label3 = New Label()
        Me.Label2 = New Label()
        Me.Label1 = New Label()
        Me.TbxNeuOrt = New TextBox()
        Me.CbxNeuPLZ = New ComboBox()
        Me.BtnSaveMember = New Button()
        Me.Label19 = New Label()
        Me.Label20 = New Label()
        Me.Label25 = New Label()
        Me.Label24 = New Label()
        Me.Label26 = New Label()
        Me.Label21 = New Label()
        Me.Label22 = New Label()
        Me.Label23 = New Label()
        Me.TbxNeuAnzahlK = New TextBox()
        Me.TbxNeuAnzahlJ = New TextBox()
        Me.TbxNeuAnzahlE = New TextBox()
        Me.TbxNeuVertreter = New TextBox()
        Me.TbxNeuStrasse = New TextBox()
        Me.TbxNeuName = New TextBox()
        Me.Mitglied_löschen = New TabPage()
        Me.Label9 = New Label()
        Me.Lbl10 = New Label()
        Me.GbxMlö = New GroupBox()
        Me.BtnMLö = New Button()
        Me.Label11 = New Label()
        Me.Label12 = New Label()
        Me.Label13 = New Label()
        Me.Label14 = New Label()
        Me.Label15 = New Label()
        Me.Label16 = New Label()
        Me.Label17 = New Label()
        Me.Label18 = New Label()
        Me.TbxMlöAnzahlK = New TextBox()
        Me.TbxMlöAnzahlJ = New TextBox()
        Me.TbxMlöAnzahlE = New TextBox()
        Me.TbxMlöVertreter = New TextBox()
        Me.TbxMlöOrt = New TextBox()
        Me.TbxMlöPLZ = New TextBox()
        Me.TbxMlöStrasse = New TextBox()
        Me.TbxMlöName = New TextBox()
        Me.CbxMlö = New ComboBox()
        Me.Gelöschte_Mitglieder = New TabPage()
        Me.Lbl105 = New Label()
        Me.Lbl88 = New Label()
        Me.GbxMgelö = New GroupBox()
        Me.Label97 = New Label()
        Me.TbxMgelöDatum = New TextBox()
        Me.BtnRestore = New Button()
        Me.Label89 = New Label()
        Me.Label90 = New Label()
        Me.Label91 = New Label()
        Me.Label92 = New Label()
        Me.Label93 = New Label()
        Me.Label94 = New Label()
        Me.Label95 = New Label()
        Me.Label96 = New Label()
        Me.TbxMgelöAnzahlK = New TextBox()
        Me.TbxMgelöAnzahlJ = New TextBox()
        Me.TbxMgelöAnzahlE = New TextBox()
        Me.TbxMgelöVertreter = New TextBox()
        Me.TbxMgelöOrt = New TextBox()
        Me.TbxMgelöPLZ = New TextBox()
        Me.TbxMgelöStrasse = New TextBox()
        Me.TbxMgelöName = New TextBox()
        Me.CbxMgelö = New ComboBox()
        Me.Tables_Akt_Jahr = New TabPage()
        Me.TabCtlBeitragsberechnung = New TabControl()
        Me.Berechnungsparameter_Beitragsjahr = New TabPage()
        Me.GbxVorschauVorjahr = New GroupBox()
        Me.LvKennzahlVorjahr = New ListView()
        Me.ColumnHeader7 = New ColumnHeader()
        Me.LvWertVorjahr = New ListView()
        Me.ColumnHeader8 = New ColumnHeader()
        Me.GbxVorschau = New GroupBox()
        Me.LvKennzahl = New ListView()
        Me.ColumnHeader5 = New ColumnHeader()
        Me.LvWert = New ListView()
        Me.ColumnHeader6 = New ColumnHeader()
        Me.GbxBerechnungsParameter = New GroupBox()
        Me.TbxBeitragsparameter = New TextBox()
        Me.BtnWertÄndern = New Button()
        Me.TbxBeitragsparameterText = New TextBox()
        Me.BtnDelete = New Button()
        Me.BtnWertSave = New Button()
        Me.Label151 = New Label()
        Me.Label152 = New Label()
        Me.LbxBeitragsParameter = New ListBox()
        Me.Beitragsberechnung_Beitragsjahr = New TabPage()
        Me.GroupBox17 = New GroupBox()
        Me.LblZahlungszielDatum = New Label()
        Me.GbxDatum = New GroupBox()
        Me.DtpZahlungsziel = New DateTimePicker()
        Me.GroupBox19 = New GroupBox()
        Me.RdbtnDatum = New RadioButton()
        Me.RdbtnTage = New RadioButton()
        Me.GbxTage = New GroupBox()
        Me.TbxZahlungsziel = New TextBox()
        Me.Label154 = New Label()
        Me.Label153 = New Label()
        Me.LblZahlungszielTage = New Label()
        Me.BtnRechnen = New Button()
        Me.Rg_Beitragsjahr_drucken = New TabPage()
        Me.Beiträge_Beitragsjahr_ansehen = New TabPage()
        Me.DgvBeitraegeLaufendesJahr = New DataGridView()
        Me.Zahlungseingänge_Beitragsjahr = New TabPage()
        Me.DgvZahlung1 = New DataGridView()
        Me.Gbx3 = New GroupBox()
        Me.Label8 = New Label()
        Me.TbxZahlung = New TextBox()
        Me.CbxZahlung = New ComboBox()
        Me.Label155 = New Label()
        Me.BtnSave = New Button()
        Me.Gbx2 = New GroupBox()
        Me.Dtp = New DateTimePicker()
        Me.Gbx1 = New GroupBox()
        Me.LblVereinsnummer = New Label()
        Me.CbxMitglied = New ComboBox()
        Me.Buchhaltung = New TabPage()
        Me.TabCtlBuchhaltung = New TabControl()
        Me.Konten_verwalten = New TabPage()
        Me.Button34 = New Button()
        Me.Label127 = New Label()
        Me.BtnUmschlüsselungAufwand = New Button()
        Me.BtnUmschlüsselungErtrag = New Button()
        Me.BtnUmschlüsselungBestandSpeichern = New Button()
        Me.MyGroupBox3 = New myGroupBox()
        Me.DgvUmschlüsselungAufwand = New DataGridView()
        Me.MyGroupBox2 = New myGroupBox()
        Me.DgvUmschlüsselungErtrag = New DataGridView()
        Me.MyGroupBox1 = New myGroupBox()
        Me.DgvUmschlüsselungBestand = New DataGridView()
        Me.TpBelegbuchung = New TabPage()
        Me.BtnBuchungenLfdJahrLaden = New Button()
        Me.BtnAlleBuchungenLaden = New Button()
        Me.GbxArtRadioBtn = New GroupBox()
        Me.RdbtnAuswahlAufheben = New RadioButton()
        Me.RdBtnStorno = New RadioButton()
        Me.RdBtnTausch = New RadioButton()
        Me.RdBtnAusgabe = New RadioButton()
        Me.RdBtnEinnahme = New RadioButton()
        Me.DgvErtrag = New DataGridView()
        Me.DgvBestand = New DataGridView()
        Me.DgvAufwand = New DataGridView()
        Me.GbxBelege = New GroupBox()
        Me.Label100 = New Label()
        Me.CbxBuText = New ComboBox()
        Me.host1 = New Integration.ElementHost()
        Me.Buchungsbetrag = New TextBox()
        Me.Label106 = New Label()
        Me.Label104 = New Label()
        Me.Label103 = New Label()
        Me.Label102 = New Label()
        Me.LblAEAuswahl = New Label()
        Me.LblBAuswahl = New Label()
        Me.BtnBuchen = New Button()
        Me.LbxE = New ListBox()
        Me.LbxA = New ListBox()
        Me.LbxB = New ListBox()
        Me.DtpBuchung = New DateTimePicker()
        Me.LblUnteresGrid = New Label()
        Me.LblOberesGrid = New Label()
        Me.Buchungsüberblick = New TabPage()
        Me.SplitContainer3 = New SplitContainer()
        Me.SplitContainer4 = New SplitContainer()
        Me.LblVorschau = New Label()
        Me.DgvZoom = New DataGridView()
        Me.Lbl120 = New Label()
        Me.DgvAlle = New DataGridView()
        Me.Buko_Analyse = New TabPage()
        Me.Button35 = New Button()
        Me.GbxStatementEingabe = New GroupBox()
        Me.Button33 = New Button()
        Me.TbxAusdruck = New TextBox()
        Me.Button12 = New Button()
        Me.Label117 = New Label()
        Me.TbxFunctions = New TextBox()
        Me.BtnFunction = New Button()
        Me.BtnFree = New Button()
        Me.TbxFree = New TextBox()
        Me.BtnFilter = New Button()
        Me.BtnFullScreen = New Button()
        Me.Label121 = New Label()
        Me.LbxFunktionen = New ListBox()
        Me.Label118 = New Label()
        Me.GbxOperatoren = New GroupBox()
        Me.Button23 = New Button()
        Me.Button24 = New Button()
        Me.Button25 = New Button()
        Me.Button18 = New Button()
        Me.Button19 = New Button()
        Me.Button20 = New Button()
        Me.Button21 = New Button()
        Me.Button11 = New Button()
        Me.Button13 = New Button()
        Me.Button14 = New Button()
        Me.Button15 = New Button()
        Me.Button16 = New Button()
        Me.Button17 = New Button()
        Me.Button22 = New Button()
        Me.Button26 = New Button()
        Me.Button27 = New Button()
        Me.Button28 = New Button()
        Me.Button29 = New Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Btn11 = New System.Windows.Forms.Button()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.LbxFeldname = New System.Windows.Forms.ListBox()
        Me.Lbl116 = New System.Windows.Forms.Label()
        Me.DgvFiltered = New System.Windows.Forms.DataGridView()
        Me.Kassenbericht = New System.Windows.Forms.TabPage()
        Me.DtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.LblBeginn = New System.Windows.Forms.Label()
        Me.BtnPrint2 = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnBericht = New System.Windows.Forms.Button()
        Me.DgvBeständeAmEnde = New System.Windows.Forms.DataGridView()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.DgvKassenbericht = New System.Windows.Forms.DataGridView()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.DtpTo = New System.Windows.Forms.DateTimePicker()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Jahresabschluss = New System.Windows.Forms.TabPage()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.Lbl121 = New System.Windows.Forms.Label()
        Me.GbxAbschluss = New System.Windows.Forms.GroupBox()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.LbxVorhandeneAbschlüsse = New System.Windows.Forms.ListBox()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.RbtnPrint = New System.Windows.Forms.RadioButton()
        Me.RbtnAbschluss = New System.Windows.Forms.RadioButton()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.LbxYears = New System.Windows.Forms.ListBox()
        Me.Prüftestat = New System.Windows.Forms.TabPage()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.ChbxGeprüft = New System.Windows.Forms.CheckBox()
        Me.LblPrüfvermerk = New System.Windows.Forms.Label()
        Me.TbxBem = New System.Windows.Forms.TextBox()
        Me.TbxPrüfer = New System.Windows.Forms.TextBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.LbxJahr = New System.Windows.Forms.ListBox()
        Me.Lbl119 = New System.Windows.Forms.Label()
        Me.TpEnde2014 = New System.Windows.Forms.TabPage()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.MaskedTextBox2 = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.TextBox38 = New System.Windows.Forms.TextBox()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.TextBox39 = New System.Windows.Forms.TextBox()
        Me.TextBox40 = New System.Windows.Forms.TextBox()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.TextBox42 = New System.Windows.Forms.TextBox()
        Me.TextBox43 = New System.Windows.Forms.TextBox()
        Me.TextBox44 = New System.Windows.Forms.TextBox()
        Me.TextBox45 = New System.Windows.Forms.TextBox()
        Me.TextBox46 = New System.Windows.Forms.TextBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.TabPage16 = New System.Windows.Forms.TabPage()
        Me.TabControl5 = New System.Windows.Forms.TabControl()
        Me.TabPage17 = New System.Windows.Forms.TabPage()
        Me.TabPage18 = New System.Windows.Forms.TabPage()
        Me.TabControl6 = New System.Windows.Forms.TabControl()
        Me.TabPage19 = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ListView4 = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.MaskedTextBox3 = New System.Windows.Forms.MaskedTextBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.TabPage20 = New System.Windows.Forms.TabPage()
        Me.TabPage21 = New System.Windows.Forms.TabPage()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.MaskedTextBox4 = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.TabPage22 = New System.Windows.Forms.TabPage()
        Me.UnfallversicherungDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KreiszuschußDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SonstBeitragGesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BeitragsparameterBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Beiträge2010BS = New BindingSource(Me.components)
        Me.Gelöschte_DatensätzeBS = New BindingSource(Me.components)
        Me.MandantendatenBS = New BindingSource(Me.components)
        Me.BeitragsberechnungBS = New BindingSource(Me.components)
        Me.SplitContainer2 = New SplitContainer()
        Me.SplitContainer1 = New SplitContainer()
        Me.ToolStrip1 = New ToolStrip()
        Me.ToolStripButton1 = New ToolStripButton()
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.ToolStripButton2 = New ToolStripButton()
        Me.ToolStripSeparator2 = New ToolStripSeparator()
        Me.ToolStripButton3 = New ToolStripButton()
        Me.ToolStripSeparator5 = New ToolStripSeparator()
        Me.ToolStripButton5 = New ToolStripButton()
        Me.ToolStripSeparator4 = New ToolStripSeparator()
        Me.ToolStripButton4 = New ToolStripButton()
        Me.ToolStripSeparator6 = New ToolStripSeparator()
        Me.ToolStrip1.SuspendLayout()
        Me.TabCtl.SuspendLayout()
        Me.Mitgliederbestand.SuspendLayout()
        Me.Mitgliedsdaten_ändern.SuspendLayout()
        Me.GbxMitglieder.SuspendLayout()
        Me.Neuaufnahme.SuspendLayout()
        Me.GbxNeu.SuspendLayout()
        Me.Mitglied_löschen.SuspendLayout()
        Me.GbxMlö.SuspendLayout()
        Me.Gelöschte_Mitglieder.SuspendLayout()
        Me.GbxMgelö.SuspendLayout()
        Me.Tables_Akt_Jahr.SuspendLayout()
        Me.TabCtlBeitragsberechnung.SuspendLayout()
        Me.Berechnungsparameter_Beitragsjahr.SuspendLayout()
        Me.GbxVorschauVorjahr.SuspendLayout()
        Me.GbxVorschau.SuspendLayout()
        Me.GbxBerechnungsParameter.SuspendLayout()
        Me.Beitragsberechnung_Beitragsjahr.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GbxDatum.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GbxTage.SuspendLayout()
        Me.Beiträge_Beitragsjahr_ansehen.SuspendLayout()
        Me.Zahlungseingänge_Beitragsjahr.SuspendLayout()
        Me.Gbx3.SuspendLayout()
        Me.Gbx2.SuspendLayout()
        Me.Gbx1.SuspendLayout()
        Me.Buchhaltung.SuspendLayout()
        Me.TabCtlBuchhaltung.SuspendLayout()
        Me.Konten_verwalten.SuspendLayout()
        Me.MyGroupBox3.SuspendLayout()
        Me.MyGroupBox2.SuspendLayout()
        Me.MyGroupBox1.SuspendLayout()
        Me.TpBelegbuchung.SuspendLayout()
        Me.GbxArtRadioBtn.SuspendLayout()
        Me.GbxBelege.SuspendLayout()
        Me.Buchungsüberblick.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.Buko_Analyse.SuspendLayout()
        Me.GbxStatementEingabe.SuspendLayout()
        Me.GbxOperatoren.SuspendLayout()
        Me.Kassenbericht.SuspendLayout()
        Me.Jahresabschluss.SuspendLayout()
        Me.GbxAbschluss.SuspendLayout()
        Me.Prüftestat.SuspendLayout()
        CType(Me.PLZBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeitragsparameterBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Beiträge2010BS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gelöschte_DatensätzeBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MandantendatenBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeitragsberechnungBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvMitglieder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvBeitraegeLaufendesJahr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvZahlung1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvUmschlüsselungAufwand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvUmschlüsselungErtrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvUmschlüsselungBestand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvErtrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvBestand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvAufwand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvAlle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvFiltered, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvBeständeAmEnde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvKassenbericht, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator5, Me.ToolStripButton5, Me.ToolStripSeparator4, Me.ToolStripButton6, Me.ToolStripSeparator6, Me.ToolStripButton7, Me.ToolStripSeparator3, Me.TSBDatensicherung_jetzt, Me.TSSDatensicherung_jetzt, Me.TSBDatensicherung_planen, Me.TSSDatensicherung_planen, Me.TSDropDownBtn_RechnungsArchiv, Me.TSS8, Me.TSBtn8, Me.ToolStripButton4, Me.TSLVersion})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1442, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Anfangsbestände"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "PLZ laden"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Verbindungen"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Registrierung"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "Druckcenter"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "Protokolle"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.TSBDatensicherung_jetzt.Name = "TSBDatensicherung_jetzt"
        Me.TSBDatensicherung_jetzt.Text = "Sichern"
        Me.TSSDatensicherung_jetzt.Name = "TSSDatensicherung_jetzt"
        Me.TSBDatensicherung_planen.Name = "TSBDatensicherung_planen"
        Me.TSBDatensicherung_planen.Text = "Sicherung planen"
        Me.TSSDatensicherung_planen.Name = "TSSDatensicherung_planen"
        Me.TSS8.Name = "TSS8"
        Me.TSBtn8.Name = "TSBtn8"
        Me.TSBtn8.Text = "Reg.-Info"
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Beenden"
        Me.ToolStripButton2.ToolTipText = "Postleitzahlen neu laden"
        Me.TSBtn8.ToolTipText = "Registrierungsinformationen"
        Me.TSDropDownBtn_RechnungsArchiv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RechnungenToolStripMenuItem})
        Me.TSDropDownBtn_RechnungsArchiv.Name = "TSDropDownBtn_RechnungsArchiv"
        Me.TSDropDownBtn_RechnungsArchiv.Text = "Rechnungsarchiv"
        Me.RechnungenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI2009, Me.TSMI2010, Me.TSMI2011, Me.TSMI2012, Me.TSMI2013, Me.TSMI2014, Me.TSMI2015, Me.TSMI2016, Me.TSMI2017, Me.TSMI2018, Me.TSMI2019, Me.TSMI2020})
        Me.RechnungenToolStripMenuItem.Name = "RechnungenToolStripMenuItem"
        Me.RechnungenToolStripMenuItem.Text = "Rechnungen"
        Me.TSMI2009.Name = "TSMI2009"
        Me.TSMI2009.Text = "2009"
        Me.TSMI2010.Name = "TSMI2010"
        Me.TSMI2010.Text = "2010"
        Me.TSMI2011.Name = "TSMI2011"
        Me.TSMI2011.Text = "2011"
        Me.TSMI2012.Name = "TSMI2012"
        Me.TSMI2012.Text = "2012"
        Me.TSMI2013.Name = "TSMI2013"
        Me.TSMI2013.Text = "2013"
        Me.TSMI2014.Name = "TSMI2014"
        Me.TSMI2014.Text = "2014"
        Me.TSMI2015.Name = "TSMI2015"
        Me.TSMI2015.Text = "2015"
        Me.TSMI2016.Name = "TSMI2016"
        Me.TSMI2016.Text = "2016"
        Me.TSMI2017.Name = "TSMI2017"
        Me.TSMI2017.Text = "2017"
        Me.TSMI2018.Name = "TSMI2018"
        Me.TSMI2018.Text = "2018"
        Me.TSMI2019.Name = "TSMI2019"
        Me.TSMI2019.Text = "2019"
        Me.TSMI2020.Name = "TSMI2020"
        Me.TSMI2020.Text = "2020"
        Me.TSLVersion.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TSLVersion.Name = "TSLVersion"
        Me.TSLVersion.Text = "Version"
        Me.PgBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PgBar1.Visible = False
        Me.PgBar1.Location = New System.Drawing.Point(0, 848)
        Me.PgBar1.Name = "PgBar1"
        Me.PgBar1.Size = New System.Drawing.Size(1442, 12)
        Me.PgBar1.TabIndex = 2
        Me.TabCtl.Controls.Add(Me.Mitgliederbestand)
        Me.TabCtl.Controls.Add(Me.Mitgliedsdaten_ändern)
        Me.TabCtl.Controls.Add(Me.Neuaufnahme)
        Me.TabCtl.Controls.Add(Me.Mitglied_löschen)
        Me.TabCtl.Controls.Add(Me.Gelöschte_Mitglieder)
        Me.TabCtl.Controls.Add(Me.Tables_Akt_Jahr)
        Me.TabCtl.Controls.Add(Me.Buchhaltung)
        Me.TabCtl.Controls.Add(Me.TpEnde2014)
        Me.TabCtl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabCtl.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabCtl.Location = New System.Drawing.Point(0, 25)
        Me.TabCtl.Name = "TabCtl"
        Me.TabCtl.Size = New System.Drawing.Size(1442, 725)
        Me.TabCtl.TabIndex = 1
        Me.TabCtl.SelectedIndex = 0
        Me.Mitgliederbestand.BackColor = System.Drawing.Color.LightGray
        Me.Mitgliederbestand.Location = New System.Drawing.Point(4, 28)
        Me.Mitgliederbestand.Name = "Mitgliederbestand"
        Me.Mitgliederbestand.Size = New System.Drawing.Size(1434, 694)
        Me.Mitgliederbestand.TabIndex = 0
        Me.Mitgliederbestand.Text = "Mitgliederbestand"
        Me.Mitgliedsdaten_ändern.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Mitgliedsdaten_ändern.Location = New System.Drawing.Point(4, 28)
        Me.Mitgliedsdaten_ändern.Name = "Mitgliedsdaten_ändern"
        Me.Mitgliedsdaten_ändern.Size = New System.Drawing.Size(1434, 694)
        Me.Mitgliedsdaten_ändern.TabIndex = 1
        Me.Mitgliedsdaten_ändern.Text = "Mitgliedsdaten ändern"
        Me.Neuaufnahme.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Neuaufnahme.Location = New System.Drawing.Point(4, 28)
        Me.Neuaufnahme.Name = "Neuaufnahme"
        Me.Neuaufnahme.Size = New System.Drawing.Size(1434, 694)
        Me.Neuaufnahme.TabIndex = 2
        Me.Neuaufnahme.Text = "Neuaufnahme"
        Me.Mitglied_löschen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Mitglied_löschen.Location = New System.Drawing.Point(4, 28)
        Me.Mitglied_löschen.Name = "Mitglied_löschen"
        Me.Mitglied_löschen.Size = New System.Drawing.Size(1434, 694)
        Me.Mitglied_löschen.TabIndex = 3
        Me.Mitglied_löschen.Text = "Mitglied löschen"
        Me.Gelöschte_Mitglieder.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Gelöschte_Mitglieder.Location = New System.Drawing.Point(4, 28)
        Me.Gelöschte_Mitglieder.Name = "Gelöschte_Mitglieder"
        Me.Gelöschte_Mitglieder.Size = New System.Drawing.Size(1434, 694)
        Me.Gelöschte_Mitglieder.TabIndex = 4
        Me.Gelöschte_Mitglieder.Text = "Gelöschte Mitglieder"
        Me.Tables_Akt_Jahr.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tables_Akt_Jahr.Location = New System.Drawing.Point(4, 28)
        Me.Tables_Akt_Jahr.Name = "Tables_Akt_Jahr"
        Me.Tables_Akt_Jahr.Size = New System.Drawing.Size(1434, 694)
        Me.Tables_Akt_Jahr.TabIndex = 5
        Me.Tables_Akt_Jahr.Text = "Beiträge"
        Me.TpEnde2014.Location = New System.Drawing.Point(4, 28)
        Me.TpEnde2014.Name = "TpEnde2014"
        Me.TpEnde2014.Size = New System.Drawing.Size(1434, 694)
        Me.TpEnde2014.TabIndex = 7
        Me.TpEnde2014.Text = "Anfangsbestände"
        Me.Buchhaltung.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tables_Akt_Jahr.Controls.Add(Me.TabCtlBeitragsberechnung)
        Me.TabCtlBeitragsberechnung.Controls.Add(Me.Berechnungsparameter_Beitragsjahr)
        Me.TabCtlBeitragsberechnung.Controls.Add(Me.Beitragsberechnung_Beitragsjahr)
        Me.TabCtlBeitragsberechnung.Controls.Add(Me.Rg_Beitragsjahr_drucken)
        Me.TabCtlBeitragsberechnung.Controls.Add(Me.Beiträge_Beitragsjahr_ansehen)
        Me.TabCtlBeitragsberechnung.Controls.Add(Me.Zahlungseingänge_Beitragsjahr)
        Me.TabCtlBeitragsberechnung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabCtlBeitragsberechnung.Location = New System.Drawing.Point(0, 0)
        Me.TabCtlBeitragsberechnung.Name = "TabCtlBeitragsberechnung"
        Me.TabCtlBeitragsberechnung.Size = New System.Drawing.Size(1434, 694)
        Me.TabCtlBeitragsberechnung.TabIndex = 0
        Me.TabCtlBeitragsberechnung.SelectedIndex = 0
        Me.Berechnungsparameter_Beitragsjahr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Berechnungsparameter_Beitragsjahr.Location = New System.Drawing.Point(4, 24)
        Me.Berechnungsparameter_Beitragsjahr.Name = "Berechnungsparameter_Beitragsjahr"
        Me.Berechnungsparameter_Beitragsjahr.Size = New System.Drawing.Size(1426, 666)
        Me.Berechnungsparameter_Beitragsjahr.TabIndex = 0
        Me.Berechnungsparameter_Beitragsjahr.Text = "Berechnungsparameter"
        Me.Beitragsberechnung_Beitragsjahr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Beitragsberechnung_Beitragsjahr.Location = New System.Drawing.Point(4, 24)
        Me.Beitragsberechnung_Beitragsjahr.Name = "Beitragsberechnung_Beitragsjahr"
        Me.Beitragsberechnung_Beitragsjahr.Size = New System.Drawing.Size(1426, 666)
        Me.Beitragsberechnung_Beitragsjahr.TabIndex = 1
        Me.Beitragsberechnung_Beitragsjahr.Text = "Beitragsberechnung"
        Me.Rg_Beitragsjahr_drucken.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Rg_Beitragsjahr_drucken.Location = New System.Drawing.Point(4, 24)
        Me.Rg_Beitragsjahr_drucken.Name = "Rg_Beitragsjahr_drucken"
        Me.Rg_Beitragsjahr_drucken.Size = New System.Drawing.Size(1426, 666)
        Me.Rg_Beitragsjahr_drucken.TabIndex = 2
        Me.Rg_Beitragsjahr_drucken.Text = "Rechnungen drucken"
        Me.Beiträge_Beitragsjahr_ansehen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Beiträge_Beitragsjahr_ansehen.Location = New System.Drawing.Point(4, 24)
        Me.Beiträge_Beitragsjahr_ansehen.Name = "Beiträge_Beitragsjahr_ansehen"
        Me.Beiträge_Beitragsjahr_ansehen.Size = New System.Drawing.Size(1426, 666)
        Me.Beiträge_Beitragsjahr_ansehen.TabIndex = 3
        Me.Beiträge_Beitragsjahr_ansehen.Text = "Beiträge ansehen"
        InitializeComponentAlteSeiten()
        InitializeComponentBuchhaltung()
        Me.Mitgliederbestand.Controls.Add(Me.Label10)
        Me.Mitgliederbestand.Controls.Add(Me.DgvMitglieder)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Aktiver Mitgliederbestand"
        Me.DgvMitglieder.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvMitglieder.AllowUserToAddRows = False
        Me.DgvMitglieder.AllowUserToDeleteRows = False
        Me.DgvMitglieder.ReadOnly = True
        Me.DgvMitglieder.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.DgvMitglieder.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvMitglieder.Location = New System.Drawing.Point(10, 40)
        Me.DgvMitglieder.Name = "DgvMitglieder"
        Me.DgvMitglieder.Size = New System.Drawing.Size(1414, 644)
        Me.DgvMitglieder.TabIndex = 1
        Me.Mitgliedsdaten_ändern.Controls.Add(Me.GbxMitglieder)
        Me.Mitgliedsdaten_ändern.Controls.Add(Me.Label105)
        Me.Mitgliedsdaten_ändern.Controls.Add(Me.Lbl9)
        Me.Mitgliedsdaten_ändern.Controls.Add(Me.CBxM)
        Me.Lbl9.AutoSize = True
        Me.Lbl9.Location = New System.Drawing.Point(20, 20)
        Me.Lbl9.Name = "Lbl9"
        Me.Lbl9.Text = "Wählen Sie das zu bearbeitende Mitglied aus :"
        Me.CBxM.FormattingEnabled = True
        Me.CBxM.Location = New System.Drawing.Point(520, 16)
        Me.CBxM.Name = "CBxM"
        Me.CBxM.Size = New System.Drawing.Size(400, 27)
        Me.CBxM.TabIndex = 0
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.Red
        Me.Label105.Visible = False
        Me.Label105.Location = New System.Drawing.Point(20, 70)
        Me.Label105.Name = "Label105"
        Me.Label105.Text = ""
        Me.GbxMitglieder.Controls.Add(Me.Label122)
        Me.GbxMitglieder.Controls.Add(Me.TbxVereinsNummer)
        Me.GbxMitglieder.Controls.Add(Me.LbxPLZOrte1)
        Me.GbxMitglieder.Controls.Add(Me.BtnBVDelete)
        Me.GbxMitglieder.Controls.Add(Me.Label7)
        Me.GbxMitglieder.Controls.Add(Me.Label150)
        Me.GbxMitglieder.Controls.Add(Me.TbxVereinsAnzahlK)
        Me.GbxMitglieder.Controls.Add(Me.Label149)
        Me.GbxMitglieder.Controls.Add(Me.TbxVereinsAnzahlJ)
        Me.GbxMitglieder.Controls.Add(Me.Label148)
        Me.GbxMitglieder.Controls.Add(Me.TbxVereinsAnzahlE)
        Me.GbxMitglieder.Controls.Add(Me.Label136)
        Me.GbxMitglieder.Controls.Add(Me.TbxVereinsEMail)
        Me.GbxMitglieder.Controls.Add(Me.Label138)
        Me.GbxMitglieder.Controls.Add(Me.Label139)
        Me.GbxMitglieder.Controls.Add(Me.TbxVereinsBIC)
        Me.GbxMitglieder.Controls.Add(Me.TbxVereinsIBAN)
        Me.GbxMitglieder.Controls.Add(Me.Label140)
        Me.GbxMitglieder.Controls.Add(Me.Label141)
        Me.GbxMitglieder.Controls.Add(Me.Label142)
        Me.GbxMitglieder.Controls.Add(Me.TbxVereinsKtoNr)
        Me.GbxMitglieder.Controls.Add(Me.TbxVereinsBLZ)
        Me.GbxMitglieder.Controls.Add(Me.TbxVereinsBankname)
        Me.GbxMitglieder.Controls.Add(Me.Label143)
        Me.GbxMitglieder.Controls.Add(Me.Label144)
        Me.GbxMitglieder.Controls.Add(Me.Label145)
        Me.GbxMitglieder.Controls.Add(Me.Label146)
        Me.GbxMitglieder.Controls.Add(Me.Label147)
        Me.GbxMitglieder.Controls.Add(Me.TbxVereinsVertreter)
        Me.GbxMitglieder.Controls.Add(Me.TbxVereinsOrt)
        Me.GbxMitglieder.Controls.Add(Me.TbxVereinsPLZ)
        Me.GbxMitglieder.Controls.Add(Me.TbxVereinsStrasse)
        Me.GbxMitglieder.Controls.Add(Me.TbxVereinsName)
        Me.GbxMitglieder.BackColor = System.Drawing.Color.LightGray
        Me.GbxMitglieder.Location = New System.Drawing.Point(20, 60)
        Me.GbxMitglieder.Name = "GbxMitglieder"
        Me.GbxMitglieder.Size = New System.Drawing.Size(1390, 480)
        Me.GbxMitglieder.TabIndex = 1
        Me.GbxMitglieder.Text = "  Gespeicherte Informationen"
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(20, 43)
        Me.Label122.Name = "Label122"
        Me.Label122.Text = "Vereinsnummer"
        Me.TbxVereinsNummer.Location = New System.Drawing.Point(230, 40)
        Me.TbxVereinsNummer.Name = "TbxVereinsNummer"
        Me.TbxVereinsNummer.Size = New System.Drawing.Size(120, 26)
        Me.TbxVereinsNummer.TabIndex = 1
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(20, 91)
        Me.Label147.Name = "Label147"
        Me.Label147.Text = "Name"
        Me.TbxVereinsName.Location = New System.Drawing.Point(230, 88)
        Me.TbxVereinsName.Name = "TbxVereinsName"
        Me.TbxVereinsName.Size = New System.Drawing.Size(330, 26)
        Me.TbxVereinsName.TabIndex = 2
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(20, 139)
        Me.Label143.Name = "Label143"
        Me.Label143.Text = "Vertreter"
        Me.TbxVereinsVertreter.Location = New System.Drawing.Point(230, 136)
        Me.TbxVereinsVertreter.Name = "TbxVereinsVertreter"
        Me.TbxVereinsVertreter.Size = New System.Drawing.Size(330, 26)
        Me.TbxVereinsVertreter.TabIndex = 3
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(20, 187)
        Me.Label146.Name = "Label146"
        Me.Label146.Text = "Strasse"
        Me.TbxVereinsStrasse.Location = New System.Drawing.Point(230, 184)
        Me.TbxVereinsStrasse.Name = "TbxVereinsStrasse"
        Me.TbxVereinsStrasse.Size = New System.Drawing.Size(330, 26)
        Me.TbxVereinsStrasse.TabIndex = 4
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(20, 235)
        Me.Label145.Name = "Label145"
        Me.Label145.Text = "PLZ"
        Me.TbxVereinsPLZ.MaxLength = 5
        Me.TbxVereinsPLZ.Location = New System.Drawing.Point(230, 232)
        Me.TbxVereinsPLZ.Name = "TbxVereinsPLZ"
        Me.TbxVereinsPLZ.Size = New System.Drawing.Size(90, 26)
        Me.TbxVereinsPLZ.TabIndex = 5
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(20, 283)
        Me.Label144.Name = "Label144"
        Me.Label144.Text = "Ort"
        Me.TbxVereinsOrt.Location = New System.Drawing.Point(230, 280)
        Me.TbxVereinsOrt.Name = "TbxVereinsOrt"
        Me.TbxVereinsOrt.Size = New System.Drawing.Size(330, 26)
        Me.TbxVereinsOrt.TabIndex = 6
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(20, 331)
        Me.Label148.Name = "Label148"
        Me.Label148.Text = "Anzahl Erwachsene"
        Me.TbxVereinsAnzahlE.Location = New System.Drawing.Point(230, 328)
        Me.TbxVereinsAnzahlE.Name = "TbxVereinsAnzahlE"
        Me.TbxVereinsAnzahlE.Size = New System.Drawing.Size(60, 26)
        Me.TbxVereinsAnzahlE.TabIndex = 7
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(20, 379)
        Me.Label149.Name = "Label149"
        Me.Label149.Text = "Anzahl Jugendliche"
        Me.TbxVereinsAnzahlJ.Location = New System.Drawing.Point(230, 376)
        Me.TbxVereinsAnzahlJ.Name = "TbxVereinsAnzahlJ"
        Me.TbxVereinsAnzahlJ.Size = New System.Drawing.Size(60, 26)
        Me.TbxVereinsAnzahlJ.TabIndex = 8
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(20, 427)
        Me.Label150.Name = "Label150"
        Me.Label150.Text = "Anzahl Kinder"
        Me.TbxVereinsAnzahlK.Location = New System.Drawing.Point(230, 424)
        Me.TbxVereinsAnzahlK.Name = "TbxVereinsAnzahlK"
        Me.TbxVereinsAnzahlK.Size = New System.Drawing.Size(60, 26)
        Me.TbxVereinsAnzahlK.TabIndex = 9
        Me.LbxPLZOrte1.FormattingEnabled = True
        Me.LbxPLZOrte1.ItemHeight = 19
        Me.LbxPLZOrte1.Location = New System.Drawing.Point(580, 232)
        Me.LbxPLZOrte1.Name = "LbxPLZOrte1"
        Me.LbxPLZOrte1.Size = New System.Drawing.Size(260, 156)
        Me.LbxPLZOrte1.TabIndex = 10
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(870, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Bankverbindung"
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(870, 91)
        Me.Label142.Name = "Label142"
        Me.Label142.Text = "Bank"
        Me.TbxVereinsBankname.Location = New System.Drawing.Point(1040, 88)
        Me.TbxVereinsBankname.Name = "TbxVereinsBankname"
        Me.TbxVereinsBankname.Size = New System.Drawing.Size(330, 26)
        Me.TbxVereinsBankname.TabIndex = 12
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(870, 139)
        Me.Label141.Name = "Label141"
        Me.Label141.Text = "Kontonummer"
        Me.TbxVereinsKtoNr.Location = New System.Drawing.Point(1040, 136)
        Me.TbxVereinsKtoNr.Name = "TbxVereinsKtoNr"
        Me.TbxVereinsKtoNr.Size = New System.Drawing.Size(330, 26)
        Me.TbxVereinsKtoNr.TabIndex = 13
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(870, 187)
        Me.Label140.Name = "Label140"
        Me.Label140.Text = "BLZ"
        Me.TbxVereinsBLZ.Location = New System.Drawing.Point(1040, 184)
        Me.TbxVereinsBLZ.Name = "TbxVereinsBLZ"
        Me.TbxVereinsBLZ.Size = New System.Drawing.Size(330, 26)
        Me.TbxVereinsBLZ.TabIndex = 14
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(870, 235)
        Me.Label139.Name = "Label139"
        Me.Label139.Text = "IBAN"
        Me.TbxVereinsIBAN.Location = New System.Drawing.Point(1040, 232)
        Me.TbxVereinsIBAN.Name = "TbxVereinsIBAN"
        Me.TbxVereinsIBAN.Size = New System.Drawing.Size(330, 26)
        Me.TbxVereinsIBAN.TabIndex = 15
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(870, 283)
        Me.Label138.Name = "Label138"
        Me.Label138.Text = "BIC"
        Me.TbxVereinsBIC.Location = New System.Drawing.Point(1040, 280)
        Me.TbxVereinsBIC.Name = "TbxVereinsBIC"
        Me.TbxVereinsBIC.Size = New System.Drawing.Size(330, 26)
        Me.TbxVereinsBIC.TabIndex = 16
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(870, 379)
        Me.Label136.Name = "Label136"
        Me.Label136.Text = "E-Mail"
        Me.TbxVereinsEMail.Location = New System.Drawing.Point(1040, 376)
        Me.TbxVereinsEMail.Name = "TbxVereinsEMail"
        Me.TbxVereinsEMail.Size = New System.Drawing.Size(330, 26)
        Me.TbxVereinsEMail.TabIndex = 18
        Me.BtnBVDelete.UseVisualStyleBackColor = True
        Me.BtnBVDelete.Location = New System.Drawing.Point(1040, 326)
        Me.BtnBVDelete.Name = "BtnBVDelete"
        Me.BtnBVDelete.Size = New System.Drawing.Size(330, 34)
        Me.BtnBVDelete.TabIndex = 17
        Me.BtnBVDelete.Text = "Bankverbindung löschen"
        Me.Neuaufnahme.Controls.Add(Me.GbxNeu)
        Me.GbxNeu.Controls.Add(Me.Label123)
        Me.GbxNeu.Controls.Add(Me.TbxNeuVereinsnummer)
        Me.GbxNeu.Controls.Add(Me.LbxPLZOrte)
        Me.GbxNeu.Controls.Add(Me.ChBxBV)
        Me.GbxNeu.Controls.Add(Me.TbxNeuEMail)
        Me.GbxNeu.Controls.Add(Me.TbxNeuBIC)
        Me.GbxNeu.Controls.Add(Me.TbxNeuIBAN)
        Me.GbxNeu.Controls.Add(Me.TbxNeuBLZ)
        Me.GbxNeu.Controls.Add(Me.TbxNeuKtoNr)
        Me.GbxNeu.Controls.Add(Me.TbxNeuBank)
        Me.GbxNeu.Controls.Add(Me.Label6)
        Me.GbxNeu.Controls.Add(Me.Label5)
        Me.GbxNeu.Controls.Add(Me.Label4)
        Me.GbxNeu.Controls.Add(Me.Label3)
        Me.GbxNeu.Controls.Add(Me.Label2)
        Me.GbxNeu.Controls.Add(Me.Label1)
        Me.GbxNeu.Controls.Add(Me.TbxNeuOrt)
        Me.GbxNeu.Controls.Add(Me.CbxNeuPLZ)
        Me.GbxNeu.Controls.Add(Me.BtnSaveMember)
        Me.GbxNeu.Controls.Add(Me.Label19)
        Me.GbxNeu.Controls.Add(Me.Label20)
        Me.GbxNeu.Controls.Add(Me.Label25)
        Me.GbxNeu.Controls.Add(Me.Label24)
        Me.GbxNeu.Controls.Add(Me.Label26)
        Me.GbxNeu.Controls.Add(Me.Label21)
        Me.GbxNeu.Controls.Add(Me.Label22)
        Me.GbxNeu.Controls.Add(Me.Label23)
        Me.GbxNeu.Controls.Add(Me.TbxNeuAnzahlK)
        Me.GbxNeu.Controls.Add(Me.TbxNeuAnzahlJ)
        Me.GbxNeu.Controls.Add(Me.TbxNeuAnzahlE)
        Me.GbxNeu.Controls.Add(Me.TbxNeuVertreter)
        Me.GbxNeu.Controls.Add(Me.TbxNeuStrasse)
        Me.GbxNeu.Controls.Add(Me.TbxNeuName)
        Me.GbxNeu.BackColor = System.Drawing.Color.LightGray
        Me.GbxNeu.Location = New System.Drawing.Point(20, 20)
        Me.GbxNeu.Name = "GbxNeu"
        Me.GbxNeu.Size = New System.Drawing.Size(1390, 480)
        Me.GbxNeu.TabIndex = 0
        Me.GbxNeu.Text = "  Neues Mitglied aufnehmen"
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(20, 43)
        Me.Label123.Name = "Label123"
        Me.Label123.Text = "Vereinsnummer"
        Me.TbxNeuVereinsnummer.Location = New System.Drawing.Point(230, 40)
        Me.TbxNeuVereinsnummer.Name = "TbxNeuVereinsnummer"
        Me.TbxNeuVereinsnummer.Size = New System.Drawing.Size(120, 26)
        Me.TbxNeuVereinsnummer.TabIndex = 0
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(20, 91)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Name"
        Me.TbxNeuName.Location = New System.Drawing.Point(230, 88)
        Me.TbxNeuName.Name = "TbxNeuName"
        Me.TbxNeuName.Size = New System.Drawing.Size(330, 26)
        Me.TbxNeuName.TabIndex = 1
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(20, 139)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Vertreter"
        Me.TbxNeuVertreter.Location = New System.Drawing.Point(230, 136)
        Me.TbxNeuVertreter.Name = "TbxNeuVertreter"
        Me.TbxNeuVertreter.Size = New System.Drawing.Size(330, 26)
        Me.TbxNeuVertreter.TabIndex = 2
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(20, 187)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Strasse"
        Me.TbxNeuStrasse.Location = New System.Drawing.Point(230, 184)
        Me.TbxNeuStrasse.Name = "TbxNeuStrasse"
        Me.TbxNeuStrasse.Size = New System.Drawing.Size(330, 26)
        Me.TbxNeuStrasse.TabIndex = 3
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(20, 283)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Ort"
        Me.TbxNeuOrt.Location = New System.Drawing.Point(230, 280)
        Me.TbxNeuOrt.Name = "TbxNeuOrt"
        Me.TbxNeuOrt.Size = New System.Drawing.Size(330, 26)
        Me.TbxNeuOrt.TabIndex = 5
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(20, 235)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "PLZ"
        Me.CbxNeuPLZ.FormattingEnabled = True
        Me.CbxNeuPLZ.MaxLength = 5
        Me.CbxNeuPLZ.Location = New System.Drawing.Point(230, 232)
        Me.CbxNeuPLZ.Name = "CbxNeuPLZ"
        Me.CbxNeuPLZ.Size = New System.Drawing.Size(90, 27)
        Me.CbxNeuPLZ.TabIndex = 4
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(20, 331)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Anzahl Erwachsene"
        Me.TbxNeuAnzahlE.Location = New System.Drawing.Point(230, 328)
        Me.TbxNeuAnzahlE.Name = "TbxNeuAnzahlE"
        Me.TbxNeuAnzahlE.Size = New System.Drawing.Size(60, 26)
        Me.TbxNeuAnzahlE.TabIndex = 12
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(20, 379)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Anzahl Jugendliche"
        Me.TbxNeuAnzahlJ.Location = New System.Drawing.Point(230, 376)
        Me.TbxNeuAnzahlJ.Name = "TbxNeuAnzahlJ"
        Me.TbxNeuAnzahlJ.Size = New System.Drawing.Size(60, 26)
        Me.TbxNeuAnzahlJ.TabIndex = 13
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(20, 427)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Anzahl Kinder"
        Me.TbxNeuAnzahlK.Location = New System.Drawing.Point(230, 424)
        Me.TbxNeuAnzahlK.Name = "TbxNeuAnzahlK"
        Me.TbxNeuAnzahlK.Size = New System.Drawing.Size(60, 26)
        Me.TbxNeuAnzahlK.TabIndex = 14
        Me.LbxPLZOrte.FormattingEnabled = True
        Me.LbxPLZOrte.ItemHeight = 19
        Me.LbxPLZOrte.Location = New System.Drawing.Point(580, 232)
        Me.LbxPLZOrte.Name = "LbxPLZOrte"
        Me.LbxPLZOrte.Size = New System.Drawing.Size(260, 156)
        Me.LbxPLZOrte.TabIndex = 20
        Me.ChBxBV.AutoSize = True
        Me.ChBxBV.UseVisualStyleBackColor = True
        Me.ChBxBV.Location = New System.Drawing.Point(870, 42)
        Me.ChBxBV.Name = "ChBxBV"
        Me.ChBxBV.TabIndex = 21
        Me.ChBxBV.Text = "Keine Bankverbindung (keine BV)"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(870, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Bank"
        Me.TbxNeuBank.Location = New System.Drawing.Point(1040, 88)
        Me.TbxNeuBank.Name = "TbxNeuBank"
        Me.TbxNeuBank.Size = New System.Drawing.Size(330, 26)
        Me.TbxNeuBank.TabIndex = 12
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(870, 139)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Kontonummer"
        Me.TbxNeuKtoNr.Location = New System.Drawing.Point(1040, 136)
        Me.TbxNeuKtoNr.Name = "TbxNeuKtoNr"
        Me.TbxNeuKtoNr.Size = New System.Drawing.Size(330, 26)
        Me.TbxNeuKtoNr.TabIndex = 13
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(870, 187)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "BLZ"
        Me.TbxNeuBLZ.Location = New System.Drawing.Point(1040, 184)
        Me.TbxNeuBLZ.Name = "TbxNeuBLZ"
        Me.TbxNeuBLZ.Size = New System.Drawing.Size(330, 26)
        Me.TbxNeuBLZ.TabIndex = 14
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(870, 235)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "IBAN"
        Me.TbxNeuIBAN.Location = New System.Drawing.Point(1040, 232)
        Me.TbxNeuIBAN.Name = "TbxNeuIBAN"
        Me.TbxNeuIBAN.Size = New System.Drawing.Size(330, 26)
        Me.TbxNeuIBAN.TabIndex = 15
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(870, 283)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "BIC"
        Me.TbxNeuBIC.Location = New System.Drawing.Point(1040, 280)
        Me.TbxNeuBIC.Name = "TbxNeuBIC"
        Me.TbxNeuBIC.Size = New System.Drawing.Size(330, 26)
        Me.TbxNeuBIC.TabIndex = 16
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(870, 331)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "E-Mail"
        Me.TbxNeuEMail.Location = New System.Drawing.Point(1040, 328)
        Me.TbxNeuEMail.Name = "TbxNeuEMail"
        Me.TbxNeuEMail.Size = New System.Drawing.Size(330, 26)
        Me.TbxNeuEMail.TabIndex = 17
        Me.BtnSaveMember.BackColor = System.Drawing.Color.Lime
        Me.BtnSaveMember.Location = New System.Drawing.Point(1040, 376)
        Me.BtnSaveMember.Name = "BtnSaveMember"
        Me.BtnSaveMember.Size = New System.Drawing.Size(330, 70)
        Me.BtnSaveMember.TabIndex = 18
        Me.BtnSaveMember.Text = "Mitglied aufnehmen"
        Me.Mitglied_löschen.Controls.Add(Me.Lbl10)
        Me.Mitglied_löschen.Controls.Add(Me.Label9)
        Me.Mitglied_löschen.Controls.Add(Me.GbxMlö)
        Me.Mitglied_löschen.Controls.Add(Me.CbxMlö)
        Me.Lbl10.AutoSize = True
        Me.Lbl10.Location = New System.Drawing.Point(20, 20)
        Me.Lbl10.Name = "Lbl10"
        Me.Lbl10.Text = "Wählen Sie das zu deaktivierende Mitglied aus :"
        Me.CbxMlö.FormattingEnabled = True
        Me.CbxMlö.Location = New System.Drawing.Point(520, 16)
        Me.CbxMlö.Name = "CbxMlö"
        Me.CbxMlö.Size = New System.Drawing.Size(400, 27)
        Me.CbxMlö.TabIndex = 0
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Visible = False
        Me.Label9.Location = New System.Drawing.Point(20, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = ""
        Me.GbxMlö.Controls.Add(Me.BtnMLö)
        Me.GbxMlö.Controls.Add(Me.Label11)
        Me.GbxMlö.Controls.Add(Me.Label12)
        Me.GbxMlö.Controls.Add(Me.Label13)
        Me.GbxMlö.Controls.Add(Me.Label14)
        Me.GbxMlö.Controls.Add(Me.Label15)
        Me.GbxMlö.Controls.Add(Me.Label16)
        Me.GbxMlö.Controls.Add(Me.Label17)
        Me.GbxMlö.Controls.Add(Me.Label18)
        Me.GbxMlö.Controls.Add(Me.TbxMlöAnzahlK)
        Me.GbxMlö.Controls.Add(Me.TbxMlöAnzahlJ)
        Me.GbxMlö.Controls.Add(Me.TbxMlöAnzahlE)
        Me.GbxMlö.Controls.Add(Me.TbxMlöOrt)
        Me.GbxMlö.Controls.Add(Me.TbxMlöPLZ)
        Me.GbxMlö.Controls.Add(Me.TbxMlöStrasse)
        Me.GbxMlö.Controls.Add(Me.TbxMlöVertreter)
        Me.GbxMlö.Controls.Add(Me.TbxMlöName)
        Me.GbxMlö.BackColor = System.Drawing.Color.LightGray
        Me.GbxMlö.Location = New System.Drawing.Point(20, 60)
        Me.GbxMlö.Name = "GbxMlö"
        Me.GbxMlö.Size = New System.Drawing.Size(620, 480)
        Me.GbxMlö.TabIndex = 1
        Me.GbxMlö.Text = "  Gespeicherte Informationen"
        Me.BtnMLö.BackColor = System.Drawing.Color.Red
        Me.BtnMLö.Location = New System.Drawing.Point(400, 360)
        Me.BtnMLö.Name = "BtnMLö"
        Me.BtnMLö.Size = New System.Drawing.Size(190, 90)
        Me.BtnMLö.TabIndex = 20
        Me.BtnMLö.Text = "Ausgewähltes Mitglied deaktivieren"
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(20, 40)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Name"
        Me.TbxMlöName.Location = New System.Drawing.Point(230, 37)
        Me.TbxMlöName.Name = "TbxMlöName"
        Me.TbxMlöName.Size = New System.Drawing.Size(330, 26)
        Me.TbxMlöName.TabIndex = 2
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(20, 95)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Vertreter"
        Me.TbxMlöVertreter.Location = New System.Drawing.Point(230, 92)
        Me.TbxMlöVertreter.Name = "TbxMlöVertreter"
        Me.TbxMlöVertreter.Size = New System.Drawing.Size(330, 26)
        Me.TbxMlöVertreter.TabIndex = 3
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(20, 150)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Strasse"
        Me.TbxMlöStrasse.Location = New System.Drawing.Point(230, 147)
        Me.TbxMlöStrasse.Name = "TbxMlöStrasse"
        Me.TbxMlöStrasse.Size = New System.Drawing.Size(330, 26)
        Me.TbxMlöStrasse.TabIndex = 4
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(20, 205)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "PLZ"
        Me.TbxMlöPLZ.Location = New System.Drawing.Point(230, 202)
        Me.TbxMlöPLZ.Name = "TbxMlöPLZ"
        Me.TbxMlöPLZ.Size = New System.Drawing.Size(90, 26)
        Me.TbxMlöPLZ.TabIndex = 5
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(20, 260)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Ort"
        Me.TbxMlöOrt.Location = New System.Drawing.Point(230, 257)
        Me.TbxMlöOrt.Name = "TbxMlöOrt"
        Me.TbxMlöOrt.Size = New System.Drawing.Size(330, 26)
        Me.TbxMlöOrt.TabIndex = 6
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 315)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Anzahl Erwachsene"
        Me.TbxMlöAnzahlE.Location = New System.Drawing.Point(230, 312)
        Me.TbxMlöAnzahlE.Name = "TbxMlöAnzahlE"
        Me.TbxMlöAnzahlE.Size = New System.Drawing.Size(60, 26)
        Me.TbxMlöAnzahlE.TabIndex = 7
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(20, 370)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Anzahl Jugendliche"
        Me.TbxMlöAnzahlJ.Location = New System.Drawing.Point(230, 367)
        Me.TbxMlöAnzahlJ.Name = "TbxMlöAnzahlJ"
        Me.TbxMlöAnzahlJ.Size = New System.Drawing.Size(60, 26)
        Me.TbxMlöAnzahlJ.TabIndex = 8
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 425)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Anzahl Kinder"
        Me.TbxMlöAnzahlK.Location = New System.Drawing.Point(230, 422)
        Me.TbxMlöAnzahlK.Name = "TbxMlöAnzahlK"
        Me.TbxMlöAnzahlK.Size = New System.Drawing.Size(60, 26)
        Me.TbxMlöAnzahlK.TabIndex = 9
        Me.Gelöschte_Mitglieder.Controls.Add(Me.Lbl88)
        Me.Gelöschte_Mitglieder.Controls.Add(Me.Lbl105)
        Me.Gelöschte_Mitglieder.Controls.Add(Me.GbxMgelö)
        Me.Gelöschte_Mitglieder.Controls.Add(Me.CbxMgelö)
        Me.Lbl88.AutoSize = True
        Me.Lbl88.Location = New System.Drawing.Point(20, 20)
        Me.Lbl88.Name = "Lbl88"
        Me.Lbl88.Text = "Wählen Sie das zu reaktivierende Mitglied aus :"
        Me.CbxMgelö.FormattingEnabled = True
        Me.CbxMgelö.Location = New System.Drawing.Point(520, 16)
        Me.CbxMgelö.Name = "CbxMgelö"
        Me.CbxMgelö.Size = New System.Drawing.Size(400, 27)
        Me.CbxMgelö.TabIndex = 0
        Me.Lbl105.AutoSize = True
        Me.Lbl105.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl105.ForeColor = System.Drawing.Color.Red
        Me.Lbl105.Visible = False
        Me.Lbl105.Location = New System.Drawing.Point(20, 70)
        Me.Lbl105.Name = "Lbl105"
        Me.Lbl105.Text = ""
        Me.GbxMgelö.Controls.Add(Me.BtnRestore)
        Me.GbxMgelö.Controls.Add(Me.Label89)
        Me.GbxMgelö.Controls.Add(Me.Label90)
        Me.GbxMgelö.Controls.Add(Me.Label91)
        Me.GbxMgelö.Controls.Add(Me.Label92)
        Me.GbxMgelö.Controls.Add(Me.Label93)
        Me.GbxMgelö.Controls.Add(Me.Label94)
        Me.GbxMgelö.Controls.Add(Me.Label95)
        Me.GbxMgelö.Controls.Add(Me.Label96)
        Me.GbxMgelö.Controls.Add(Me.TbxMgelöAnzahlK)
        Me.GbxMgelö.Controls.Add(Me.TbxMgelöAnzahlJ)
        Me.GbxMgelö.Controls.Add(Me.TbxMgelöAnzahlE)
        Me.GbxMgelö.Controls.Add(Me.TbxMgelöOrt)
        Me.GbxMgelö.Controls.Add(Me.TbxMgelöPLZ)
        Me.GbxMgelö.Controls.Add(Me.TbxMgelöStrasse)
        Me.GbxMgelö.Controls.Add(Me.TbxMgelöVertreter)
        Me.GbxMgelö.Controls.Add(Me.TbxMgelöName)
        Me.GbxMgelö.Controls.Add(Me.Label97)
        Me.GbxMgelö.Controls.Add(Me.TbxMgelöDatum)
        Me.GbxMgelö.BackColor = System.Drawing.Color.LightGray
        Me.GbxMgelö.Location = New System.Drawing.Point(20, 60)
        Me.GbxMgelö.Name = "GbxMgelö"
        Me.GbxMgelö.Size = New System.Drawing.Size(620, 530)
        Me.GbxMgelö.TabIndex = 1
        Me.GbxMgelö.Text = "  Gespeicherte Informationen"
        Me.BtnRestore.BackColor = System.Drawing.Color.Lime
        Me.BtnRestore.Location = New System.Drawing.Point(400, 360)
        Me.BtnRestore.Name = "BtnRestore"
        Me.BtnRestore.Size = New System.Drawing.Size(190, 90)
        Me.BtnRestore.TabIndex = 20
        Me.BtnRestore.Text = "Mitglied reaktivieren"
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(20, 40)
        Me.Label96.Name = "Label96"
        Me.Label96.Text = "Name"
        Me.TbxMgelöName.Location = New System.Drawing.Point(230, 37)
        Me.TbxMgelöName.Name = "TbxMgelöName"
        Me.TbxMgelöName.Size = New System.Drawing.Size(330, 26)
        Me.TbxMgelöName.TabIndex = 2
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(20, 95)
        Me.Label95.Name = "Label95"
        Me.Label95.Text = "Vertreter"
        Me.TbxMgelöVertreter.Location = New System.Drawing.Point(230, 92)
        Me.TbxMgelöVertreter.Name = "TbxMgelöVertreter"
        Me.TbxMgelöVertreter.Size = New System.Drawing.Size(330, 26)
        Me.TbxMgelöVertreter.TabIndex = 3
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(20, 150)
        Me.Label94.Name = "Label94"
        Me.Label94.Text = "Strasse"
        Me.TbxMgelöStrasse.Location = New System.Drawing.Point(230, 147)
        Me.TbxMgelöStrasse.Name = "TbxMgelöStrasse"
        Me.TbxMgelöStrasse.Size = New System.Drawing.Size(330, 26)
        Me.TbxMgelöStrasse.TabIndex = 4
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(20, 205)
        Me.Label93.Name = "Label93"
        Me.Label93.Text = "PLZ"
        Me.TbxMgelöPLZ.Location = New System.Drawing.Point(230, 202)
        Me.TbxMgelöPLZ.Name = "TbxMgelöPLZ"
        Me.TbxMgelöPLZ.Size = New System.Drawing.Size(90, 26)
        Me.TbxMgelöPLZ.TabIndex = 5
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(20, 260)
        Me.Label92.Name = "Label92"
        Me.Label92.Text = "Ort"
        Me.TbxMgelöOrt.Location = New System.Drawing.Point(230, 257)
        Me.TbxMgelöOrt.Name = "TbxMgelöOrt"
        Me.TbxMgelöOrt.Size = New System.Drawing.Size(330, 26)
        Me.TbxMgelöOrt.TabIndex = 6
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(20, 315)
        Me.Label91.Name = "Label91"
        Me.Label91.Text = "Anzahl Erwachsene"
        Me.TbxMgelöAnzahlE.Location = New System.Drawing.Point(230, 312)
        Me.TbxMgelöAnzahlE.Name = "TbxMgelöAnzahlE"
        Me.TbxMgelöAnzahlE.Size = New System.Drawing.Size(60, 26)
        Me.TbxMgelöAnzahlE.TabIndex = 7
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(20, 370)
        Me.Label90.Name = "Label90"
        Me.Label90.Text = "Anzahl Jugendliche"
        Me.TbxMgelöAnzahlJ.Location = New System.Drawing.Point(230, 367)
        Me.TbxMgelöAnzahlJ.Name = "TbxMgelöAnzahlJ"
        Me.TbxMgelöAnzahlJ.Size = New System.Drawing.Size(60, 26)
        Me.TbxMgelöAnzahlJ.TabIndex = 8
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(20, 425)
        Me.Label89.Name = "Label89"
        Me.Label89.Text = "Anzahl Kinder"
        Me.TbxMgelöAnzahlK.Location = New System.Drawing.Point(230, 422)
        Me.TbxMgelöAnzahlK.Name = "TbxMgelöAnzahlK"
        Me.TbxMgelöAnzahlK.Size = New System.Drawing.Size(60, 26)
        Me.TbxMgelöAnzahlK.TabIndex = 9
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(20, 480)
        Me.Label97.Name = "Label97"
        Me.Label97.Text = "Deaktiviert am"
        Me.TbxMgelöDatum.Location = New System.Drawing.Point(230, 477)
        Me.TbxMgelöDatum.Name = "TbxMgelöDatum"
        Me.TbxMgelöDatum.Size = New System.Drawing.Size(130, 26)
        Me.TbxMgelöDatum.TabIndex = 10
        Me.Berechnungsparameter_Beitragsjahr.Controls.Add(Me.GbxVorschauVorjahr)
        Me.Berechnungsparameter_Beitragsjahr.Controls.Add(Me.GbxVorschau)
        Me.Berechnungsparameter_Beitragsjahr.Controls.Add(Me.GbxBerechnungsParameter)
        Me.GbxBerechnungsParameter.Controls.Add(Me.TbxBeitragsparameter)
        Me.GbxBerechnungsParameter.Controls.Add(Me.BtnWertÄndern)
        Me.GbxBerechnungsParameter.Controls.Add(Me.TbxBeitragsparameterText)
        Me.GbxBerechnungsParameter.Controls.Add(Me.BtnDelete)
        Me.GbxBerechnungsParameter.Controls.Add(Me.BtnWertSave)
        Me.GbxBerechnungsParameter.Controls.Add(Me.Label151)
        Me.GbxBerechnungsParameter.Controls.Add(Me.Label152)
        Me.GbxBerechnungsParameter.Controls.Add(Me.LbxBeitragsParameter)
        Me.GbxBerechnungsParameter.BackColor = System.Drawing.Color.LightGray
        Me.GbxBerechnungsParameter.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GbxBerechnungsParameter.Location = New System.Drawing.Point(20, 19)
        Me.GbxBerechnungsParameter.Name = "GbxBerechnungsParameter"
        Me.GbxBerechnungsParameter.Size = New System.Drawing.Size(420, 430)
        Me.GbxBerechnungsParameter.TabIndex = 0
        Me.GbxBerechnungsParameter.Text = "Berechnungsparameter der Beiträge verwalten"
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(15, 30)
        Me.Label151.Name = "Label151"
        Me.Label151.Text = "1. Parameter auswählen"
        Me.LbxBeitragsParameter.FormattingEnabled = True
        Me.LbxBeitragsParameter.ItemHeight = 19
        Me.LbxBeitragsParameter.Location = New System.Drawing.Point(19, 55)
        Me.LbxBeitragsParameter.Name = "LbxBeitragsParameter"
        Me.LbxBeitragsParameter.Size = New System.Drawing.Size(376, 194)
        Me.LbxBeitragsParameter.TabIndex = 0
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(15, 270)
        Me.Label152.Name = "Label152"
        Me.Label152.Text = "2. Wert eintragen ( ggf. 0 )"
        Me.TbxBeitragsparameter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbxBeitragsparameter.Location = New System.Drawing.Point(19, 295)
        Me.TbxBeitragsparameter.Name = "TbxBeitragsparameter"
        Me.TbxBeitragsparameter.Size = New System.Drawing.Size(65, 26)
        Me.TbxBeitragsparameter.TabIndex = 1
        Me.TbxBeitragsparameterText.Location = New System.Drawing.Point(100, 295)
        Me.TbxBeitragsparameterText.Name = "TbxBeitragsparameterText"
        Me.TbxBeitragsparameterText.Size = New System.Drawing.Size(300, 26)
        Me.TbxBeitragsparameterText.TabIndex = 2
        Me.BtnWertSave.UseVisualStyleBackColor = True
        Me.BtnWertSave.Location = New System.Drawing.Point(19, 340)
        Me.BtnWertSave.Name = "BtnWertSave"
        Me.BtnWertSave.Size = New System.Drawing.Size(140, 44)
        Me.BtnWertSave.TabIndex = 3
        Me.BtnWertSave.Text = "3. Speichern"
        Me.BtnWertÄndern.UseVisualStyleBackColor = True
        Me.BtnWertÄndern.Location = New System.Drawing.Point(170, 340)
        Me.BtnWertÄndern.Name = "BtnWertÄndern"
        Me.BtnWertÄndern.Size = New System.Drawing.Size(110, 44)
        Me.BtnWertÄndern.TabIndex = 4
        Me.BtnWertÄndern.Text = "Wert ändern"
        Me.BtnDelete.BackColor = System.Drawing.Color.Red
        Me.BtnDelete.Location = New System.Drawing.Point(285, 340)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(122, 44)
        Me.BtnDelete.TabIndex = 5
        Me.BtnDelete.Text = "Werte löschen"
        Me.GbxVorschau.Controls.Add(Me.LvKennzahl)
        Me.GbxVorschau.Controls.Add(Me.LvWert)
        Me.GbxVorschau.BackColor = System.Drawing.Color.LightGray
        Me.GbxVorschau.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GbxVorschau.Location = New System.Drawing.Point(460, 19)
        Me.GbxVorschau.Name = "GbxVorschau"
        Me.GbxVorschau.Size = New System.Drawing.Size(470, 430)
        Me.GbxVorschau.TabIndex = 1
        Me.GbxVorschau.Text = "Vorschau"
        Me.LvKennzahl.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5})
        Me.LvKennzahl.FullRowSelect = True
        Me.LvKennzahl.HideSelection = False
        Me.LvKennzahl.MultiSelect = False
        Me.LvKennzahl.UseCompatibleStateImageBehavior = False
        Me.LvKennzahl.View = System.Windows.Forms.View.Details
        Me.LvKennzahl.Location = New System.Drawing.Point(20, 47)
        Me.LvKennzahl.Name = "LvKennzahl"
        Me.LvKennzahl.Size = New System.Drawing.Size(205, 360)
        Me.LvKennzahl.TabIndex = 0
        Me.ColumnHeader5.Text = "Parameter"
        Me.ColumnHeader5.Width = 201
        Me.LvWert.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6})
        Me.LvWert.FullRowSelect = True
        Me.LvWert.HideSelection = False
        Me.LvWert.MultiSelect = False
        Me.LvWert.UseCompatibleStateImageBehavior = False
        Me.LvWert.View = System.Windows.Forms.View.Details
        Me.LvWert.Location = New System.Drawing.Point(245, 47)
        Me.LvWert.Name = "LvWert"
        Me.LvWert.Size = New System.Drawing.Size(205, 360)
        Me.LvWert.TabIndex = 1
        Me.ColumnHeader6.Text = "Wert"
        Me.ColumnHeader6.Width = 201
        Me.GbxVorschauVorjahr.Controls.Add(Me.LvKennzahlVorjahr)
        Me.GbxVorschauVorjahr.Controls.Add(Me.LvWertVorjahr)
        Me.GbxVorschauVorjahr.BackColor = System.Drawing.Color.LightGray
        Me.GbxVorschauVorjahr.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GbxVorschauVorjahr.Location = New System.Drawing.Point(950, 19)
        Me.GbxVorschauVorjahr.Name = "GbxVorschauVorjahr"
        Me.GbxVorschauVorjahr.Size = New System.Drawing.Size(460, 430)
        Me.GbxVorschauVorjahr.TabIndex = 2
        Me.GbxVorschauVorjahr.Text = "Werte des Vorjahres"
        Me.LvKennzahlVorjahr.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7})
        Me.LvKennzahlVorjahr.FullRowSelect = True
        Me.LvKennzahlVorjahr.HideSelection = False
        Me.LvKennzahlVorjahr.MultiSelect = False
        Me.LvKennzahlVorjahr.UseCompatibleStateImageBehavior = False
        Me.LvKennzahlVorjahr.View = System.Windows.Forms.View.Details
        Me.LvKennzahlVorjahr.Location = New System.Drawing.Point(20, 47)
        Me.LvKennzahlVorjahr.Name = "LvKennzahlVorjahr"
        Me.LvKennzahlVorjahr.Size = New System.Drawing.Size(200, 360)
        Me.LvKennzahlVorjahr.TabIndex = 0
        Me.ColumnHeader7.Text = "Parameter"
        Me.ColumnHeader7.Width = 196
        Me.LvWertVorjahr.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8})
        Me.LvWertVorjahr.FullRowSelect = True
        Me.LvWertVorjahr.HideSelection = False
        Me.LvWertVorjahr.MultiSelect = False
        Me.LvWertVorjahr.UseCompatibleStateImageBehavior = False
        Me.LvWertVorjahr.View = System.Windows.Forms.View.Details
        Me.LvWertVorjahr.Location = New System.Drawing.Point(240, 47)
        Me.LvWertVorjahr.Name = "LvWertVorjahr"
        Me.LvWertVorjahr.Size = New System.Drawing.Size(200, 360)
        Me.LvWertVorjahr.TabIndex = 1
        Me.ColumnHeader8.Text = "Wert"
        Me.ColumnHeader8.Width = 196
        Me.Beitragsberechnung_Beitragsjahr.Controls.Add(Me.GroupBox17)
        Me.GroupBox17.Controls.Add(Me.LblZahlungszielDatum)
        Me.GroupBox17.Controls.Add(Me.GbxDatum)
        Me.GroupBox17.Controls.Add(Me.GroupBox19)
        Me.GroupBox17.Controls.Add(Me.GbxTage)
        Me.GroupBox17.Controls.Add(Me.LblZahlungszielTage)
        Me.GroupBox17.Controls.Add(Me.BtnRechnen)
        Me.GroupBox17.BackColor = System.Drawing.Color.LightGray
        Me.GroupBox17.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox17.Location = New System.Drawing.Point(20, 19)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(560, 290)
        Me.GroupBox17.TabIndex = 0
        Me.GroupBox17.Text = "Zahlungsziel der Rechnungen"
        Me.GroupBox19.Controls.Add(Me.RdbtnDatum)
        Me.GroupBox19.Controls.Add(Me.RdbtnTage)
        Me.GroupBox19.Location = New System.Drawing.Point(15, 30)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(230, 100)
        Me.GroupBox19.TabIndex = 0
        Me.GroupBox19.Text = "Zahlungsziel angeben"
        Me.RdbtnTage.AutoSize = True
        Me.RdbtnTage.UseVisualStyleBackColor = True
        Me.RdbtnTage.Location = New System.Drawing.Point(15, 30)
        Me.RdbtnTage.Name = "RdbtnTage"
        Me.RdbtnTage.TabIndex = 0
        Me.RdbtnTage.Text = "in Tagen"
        Me.RdbtnDatum.AutoSize = True
        Me.RdbtnDatum.UseVisualStyleBackColor = True
        Me.RdbtnDatum.Location = New System.Drawing.Point(15, 62)
        Me.RdbtnDatum.Name = "RdbtnDatum"
        Me.RdbtnDatum.TabIndex = 1
        Me.RdbtnDatum.Text = "als Datum"
        Me.GbxTage.Controls.Add(Me.TbxZahlungsziel)
        Me.GbxTage.Controls.Add(Me.Label154)
        Me.GbxTage.Controls.Add(Me.Label153)
        Me.GbxTage.Visible = False
        Me.GbxTage.Location = New System.Drawing.Point(265, 30)
        Me.GbxTage.Name = "GbxTage"
        Me.GbxTage.Size = New System.Drawing.Size(280, 100)
        Me.GbxTage.TabIndex = 1
        Me.GbxTage.Text = "Zahlungsziel in Tagen"
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(15, 45)
        Me.Label153.Name = "Label153"
        Me.Label153.Text = "zahlbar in"
        Me.TbxZahlungsziel.MaxLength = 3
        Me.TbxZahlungsziel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TbxZahlungsziel.Location = New System.Drawing.Point(130, 42)
        Me.TbxZahlungsziel.Name = "TbxZahlungsziel"
        Me.TbxZahlungsziel.Size = New System.Drawing.Size(50, 26)
        Me.TbxZahlungsziel.TabIndex = 0
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(190, 45)
        Me.Label154.Name = "Label154"
        Me.Label154.Text = "Tagen"
        Me.GbxDatum.Controls.Add(Me.DtpZahlungsziel)
        Me.GbxDatum.Visible = False
        Me.GbxDatum.Location = New System.Drawing.Point(265, 30)
        Me.GbxDatum.Name = "GbxDatum"
        Me.GbxDatum.Size = New System.Drawing.Size(280, 100)
        Me.GbxDatum.TabIndex = 2
        Me.GbxDatum.Text = "Zahlungsziel als Datum"
        Me.DtpZahlungsziel.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DtpZahlungsziel.Location = New System.Drawing.Point(15, 42)
        Me.DtpZahlungsziel.Name = "DtpZahlungsziel"
        Me.DtpZahlungsziel.Size = New System.Drawing.Size(250, 26)
        Me.DtpZahlungsziel.TabIndex = 0
        Me.LblZahlungszielTage.AutoSize = True
        Me.LblZahlungszielTage.Visible = False
        Me.LblZahlungszielTage.Location = New System.Drawing.Point(15, 150)
        Me.LblZahlungszielTage.Name = "LblZahlungszielTage"
        Me.LblZahlungszielTage.Text = "Rechnung wird fällig am:"
        Me.LblZahlungszielDatum.AutoSize = True
        Me.LblZahlungszielDatum.Visible = False
        Me.LblZahlungszielDatum.Location = New System.Drawing.Point(15, 150)
        Me.LblZahlungszielDatum.Name = "LblZahlungszielDatum"
        Me.LblZahlungszielDatum.Text = "Rechnung wird fällig am:"
        Me.BtnRechnen.UseVisualStyleBackColor = True
        Me.BtnRechnen.Location = New System.Drawing.Point(15, 200)
        Me.BtnRechnen.Name = "BtnRechnen"
        Me.BtnRechnen.Size = New System.Drawing.Size(250, 60)
        Me.BtnRechnen.TabIndex = 3
        Me.BtnRechnen.Text = "Beiträge berechnen"
        Me.Beiträge_Beitragsjahr_ansehen.Controls.Add(Me.DgvBeitraegeLaufendesJahr)
        Me.DgvBeitraegeLaufendesJahr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvZahlung1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvZahlung1.Size = New System.Drawing.Size(1420, 455)
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(368, 63)
        Me.Label106.Name = "Label106"
        Me.Label106.Text = "€"
        Me.BtnBuchen.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuchen.UseVisualStyleBackColor = True
        Me.BtnBuchen.Location = New System.Drawing.Point(1024, 185)
        Me.BtnBuchen.Name = "BtnBuchen"
        Me.BtnBuchen.Size = New System.Drawing.Size(62, 60)
        Me.BtnBuchen.TabIndex = 15
        Me.BtnBuchen.Text = "Buchen"
        Me.TbxAusdruck.Multiline = True
        Me.TbxAusdruck.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TbxAusdruck.Location = New System.Drawing.Point(12, 55)
        Me.TbxAusdruck.Name = "TbxAusdruck"
        Me.TbxAusdruck.Size = New System.Drawing.Size(520, 60)
        Me.TbxAusdruck.TabIndex = 1
        Me.BtnFilter.UseVisualStyleBackColor = True
        Me.BtnFilter.Location = New System.Drawing.Point(545, 55)
        Me.BtnFilter.Name = "BtnFilter"
        Me.BtnFilter.Size = New System.Drawing.Size(155, 60)
        Me.BtnFilter.TabIndex = 2
        Me.BtnFilter.Text = "Filter anwenden"
        Me.BtnFunction.UseVisualStyleBackColor = True
        Me.BtnFunction.Location = New System.Drawing.Point(545, 119)
        Me.BtnFunction.Name = "BtnFunction"
        Me.BtnFunction.Size = New System.Drawing.Size(155, 25)
        Me.BtnFunction.TabIndex = 4
        Me.BtnFunction.Text = "Funktion ausführen"
        Me.TbxFree.Location = New System.Drawing.Point(12, 185)
        Me.TbxFree.Name = "TbxFree"
        Me.TbxFree.Size = New System.Drawing.Size(520, 22)
        Me.TbxFree.TabIndex = 7
        Me.BtnFree.UseVisualStyleBackColor = True
        Me.BtnFree.Location = New System.Drawing.Point(545, 183)
        Me.BtnFree.Name = "BtnFree"
        Me.BtnFree.Size = New System.Drawing.Size(155, 25)
        Me.BtnFree.TabIndex = 8
        Me.BtnFree.Text = "Freie Abfrage"
        Me.DgvFiltered.Size = New System.Drawing.Size(1420, 295)
        Me.BtnFullScreen.Location = New System.Drawing.Point(1326, 630)
        Me.Lbl116.Location = New System.Drawing.Point(20, 7)
        Me.LblBeginn.Visible = False
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(23, 22)
        Me.Label135.Name = "Label135"
        Me.Label135.Text = "Zeitraum von:"
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(425, 22)
        Me.Label134.Name = "Label134"
        Me.Label134.Text = "bis:"
        Me.DtpTo.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpTo.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DtpTo.Location = New System.Drawing.Point(465, 18)
        Me.DtpTo.Name = "DtpTo"
        Me.DtpTo.Size = New System.Drawing.Size(200, 26)
        Me.DtpTo.TabIndex = 25
        Me.DtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.Dtp.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(23, 145)
        Me.Label133.Name = "Label133"
        Me.Label133.Text = "Kassenbericht"
        Me.DgvKassenbericht.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvKassenbericht.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.DgvKassenbericht.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvKassenbericht.Location = New System.Drawing.Point(23, 170)
        Me.DgvKassenbericht.Name = "DgvKassenbericht"
        Me.DgvKassenbericht.Size = New System.Drawing.Size(1374, 250)
        Me.DgvKassenbericht.TabIndex = 26
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(23, 430)
        Me.Label132.Name = "Label132"
        Me.Label132.Text = "Bestände am Ende des Zeitraums"
        Me.DgvBeständeAmEnde.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvBeständeAmEnde.Location = New System.Drawing.Point(23, 455)
        Me.DgvBeständeAmEnde.Name = "DgvBeständeAmEnde"
        Me.DgvBeständeAmEnde.Size = New System.Drawing.Size(1374, 190)
        Me.DgvBeständeAmEnde.TabIndex = 27
        Me.Jahresabschluss.Controls.Add(Me.Dgv1)
        Me.Jahresabschluss.Controls.Add(Me.Lbl121)
        Me.Jahresabschluss.Controls.Add(Me.GbxAbschluss)
        Me.Jahresabschluss.BackColor = System.Drawing.Color.Gainsboro
        Me.Jahresabschluss.Location = New System.Drawing.Point(4, 24)
        Me.Jahresabschluss.Name = "Jahresabschluss"
        Me.Jahresabschluss.Size = New System.Drawing.Size(1420, 660)
        Me.Jahresabschluss.TabIndex = 7
        Me.Jahresabschluss.Text = "Jahresabschluss"
        Me.GbxAbschluss.Controls.Add(Me.Label130)
        Me.GbxAbschluss.Controls.Add(Me.LbxVorhandeneAbschlüsse)
        Me.GbxAbschluss.Controls.Add(Me.Label120)
        Me.GbxAbschluss.Controls.Add(Me.RbtnPrint)
        Me.GbxAbschluss.Controls.Add(Me.RbtnAbschluss)
        Me.GbxAbschluss.Controls.Add(Me.Label119)
        Me.GbxAbschluss.Controls.Add(Me.LbxYears)
        Me.GbxAbschluss.Location = New System.Drawing.Point(10, 10)
        Me.GbxAbschluss.Name = "GbxAbschluss"
        Me.GbxAbschluss.Size = New System.Drawing.Size(560, 300)
        Me.GbxAbschluss.TabIndex = 0
        Me.GbxAbschluss.Text = "Jahresabschluss"
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(15, 25)
        Me.Label120.Name = "Label120"
        Me.Label120.Text = "Was möchten Sie tun ?"
        Me.RbtnAbschluss.AutoSize = True
        Me.RbtnAbschluss.UseVisualStyleBackColor = True
        Me.RbtnAbschluss.Location = New System.Drawing.Point(15, 50)
        Me.RbtnAbschluss.Name = "RbtnAbschluss"
        Me.RbtnAbschluss.TabIndex = 0
        Me.RbtnAbschluss.Text = "Jahresabschluss erstellen"
        Me.RbtnPrint.AutoSize = True
        Me.RbtnPrint.UseVisualStyleBackColor = True
        Me.RbtnPrint.Location = New System.Drawing.Point(15, 78)
        Me.RbtnPrint.Name = "RbtnPrint"
        Me.RbtnPrint.TabIndex = 1
        Me.RbtnPrint.Text = "Vorhandenen Abschluss erneut drucken"
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(15, 115)
        Me.Label119.Name = "Label119"
        Me.Label119.Text = "Geschäftsjahr:"
        Me.LbxYears.FormattingEnabled = True
        Me.LbxYears.Location = New System.Drawing.Point(15, 140)
        Me.LbxYears.Name = "LbxYears"
        Me.LbxYears.Size = New System.Drawing.Size(150, 140)
        Me.LbxYears.TabIndex = 2
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(290, 115)
        Me.Label130.Name = "Label130"
        Me.Label130.Text = "Vorhandene Abschlüsse:"
        Me.LbxVorhandeneAbschlüsse.FormattingEnabled = True
        Me.LbxVorhandeneAbschlüsse.Location = New System.Drawing.Point(290, 140)
        Me.LbxVorhandeneAbschlüsse.Name = "LbxVorhandeneAbschlüsse"
        Me.LbxVorhandeneAbschlüsse.Size = New System.Drawing.Size(150, 140)
        Me.LbxVorhandeneAbschlüsse.TabIndex = 3
        Me.Lbl121.AutoSize = True
        Me.Lbl121.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl121.Visible = False
        Me.Lbl121.Location = New System.Drawing.Point(600, 20)
        Me.Lbl121.Name = "Lbl121"
        Me.Lbl121.Text = "Codegesteuert..."
        Me.Dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv1.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.Dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv1.Location = New System.Drawing.Point(10, 320)
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.Size = New System.Drawing.Size(1400, 330)
        Me.Dgv1.TabIndex = 1
        Me.Prüftestat.Controls.Add(Me.Label128)
        Me.Prüftestat.Controls.Add(Me.ChbxGeprüft)
        Me.Prüftestat.Controls.Add(Me.LblPrüfvermerk)
        Me.Prüftestat.Controls.Add(Me.TbxBem)
        Me.Prüftestat.Controls.Add(Me.TbxPrüfer)
        Me.Prüftestat.Controls.Add(Me.Label126)
        Me.Prüftestat.Controls.Add(Me.Label125)
        Me.Prüftestat.Controls.Add(Me.Label124)
        Me.Prüftestat.Controls.Add(Me.LbxJahr)
        Me.Prüftestat.Controls.Add(Me.Lbl119)
        Me.Prüftestat.BackColor = System.Drawing.Color.Gainsboro
        Me.Prüftestat.Location = New System.Drawing.Point(4, 24)
        Me.Prüftestat.Name = "Prüftestat"
        Me.Prüftestat.Size = New System.Drawing.Size(1420, 660)
        Me.Prüftestat.TabIndex = 8
        Me.Prüftestat.Text = "Prüftestat"
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(20, 20)
        Me.Label124.Name = "Label124"
        Me.Label124.Text = "Geschäftsjahr:"
        Me.LbxJahr.FormattingEnabled = True
        Me.LbxJahr.Location = New System.Drawing.Point(20, 45)
        Me.LbxJahr.Name = "LbxJahr"
        Me.LbxJahr.Size = New System.Drawing.Size(150, 200)
        Me.LbxJahr.TabIndex = 0
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(200, 20)
        Me.Label125.Name = "Label125"
        Me.Label125.Text = "Prüfer/in:"
        Me.TbxPrüfer.Location = New System.Drawing.Point(200, 45)
        Me.TbxPrüfer.Name = "TbxPrüfer"
        Me.TbxPrüfer.Size = New System.Drawing.Size(400, 22)
        Me.TbxPrüfer.TabIndex = 1
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(200, 80)
        Me.Label126.Name = "Label126"
        Me.Label126.Text = "Bemerkungen:"
        Me.TbxBem.Multiline = True
        Me.TbxBem.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TbxBem.Location = New System.Drawing.Point(200, 105)
        Me.TbxBem.Name = "TbxBem"
        Me.TbxBem.Size = New System.Drawing.Size(400, 100)
        Me.TbxBem.TabIndex = 2
        Me.ChbxGeprüft.AutoSize = True
        Me.ChbxGeprüft.UseVisualStyleBackColor = True
        Me.ChbxGeprüft.Location = New System.Drawing.Point(200, 220)
        Me.ChbxGeprüft.Name = "ChbxGeprüft"
        Me.ChbxGeprüft.TabIndex = 3
        Me.ChbxGeprüft.Text = "Kasse geprüft"
        Me.LblPrüfvermerk.AutoSize = True
        Me.LblPrüfvermerk.Location = New System.Drawing.Point(200, 255)
        Me.LblPrüfvermerk.Name = "LblPrüfvermerk"
        Me.LblPrüfvermerk.Text = ""
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(650, 20)
        Me.Label128.Name = "Label128"
        Me.Label128.Text = "Jahr wählen, Prüfer/in und Bemerkungen eintragen, dann ""Kasse geprüft"" anklicken."
        Me.Lbl119.AutoSize = True
        Me.Lbl119.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl119.Visible = False
        Me.Lbl119.Location = New System.Drawing.Point(650, 100)
        Me.Lbl119.Name = "Lbl119"
        Me.Lbl119.Text = "Codegesteuert..."
        Me.ClientSize = New System.Drawing.Size(1442, 860)
        Me.Controls.Add(Me.TabCtl)
        Me.Controls.Add(Me.PgBar1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Hauptfenster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WelviRex"
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvKassenbericht, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvBeständeAmEnde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvFiltered, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvAlle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvAufwand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvBestand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvErtrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvUmschlüsselungBestand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvUmschlüsselungErtrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvUmschlüsselungAufwand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvZahlung1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvBeitraegeLaufendesJahr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvMitglieder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeitragsberechnungBS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MandantendatenBS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gelöschte_DatensätzeBS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Beiträge2010BS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeitragsparameterBS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PLZBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Prüftestat.ResumeLayout(False)
        Me.Prüftestat.PerformLayout()
        Me.GbxAbschluss.ResumeLayout(False)
        Me.GbxAbschluss.PerformLayout()
        Me.Jahresabschluss.ResumeLayout(False)
        Me.Jahresabschluss.PerformLayout()
        Me.Kassenbericht.ResumeLayout(False)
        Me.GbxOperatoren.ResumeLayout(False)
        Me.GbxStatementEingabe.ResumeLayout(False)
        Me.Buko_Analyse.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.Buchungsüberblick.ResumeLayout(False)
        Me.GbxBelege.ResumeLayout(False)
        Me.GbxArtRadioBtn.ResumeLayout(False)
        Me.TpBelegbuchung.ResumeLayout(False)
        Me.MyGroupBox1.ResumeLayout(False)
        Me.MyGroupBox2.ResumeLayout(False)
        Me.MyGroupBox3.ResumeLayout(False)
        Me.Konten_verwalten.ResumeLayout(False)
        Me.TabCtlBuchhaltung.ResumeLayout(False)
        Me.Buchhaltung.ResumeLayout(False)
        Me.Gbx1.ResumeLayout(False)
        Me.Gbx2.ResumeLayout(False)
        Me.Gbx3.ResumeLayout(False)
        Me.Zahlungseingänge_Beitragsjahr.ResumeLayout(False)
        Me.Beiträge_Beitragsjahr_ansehen.ResumeLayout(False)
        Me.GbxTage.ResumeLayout(False)
        Me.GbxTage.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GbxDatum.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.Beitragsberechnung_Beitragsjahr.ResumeLayout(False)
        Me.GbxBerechnungsParameter.ResumeLayout(False)
        Me.GbxBerechnungsParameter.PerformLayout()
        Me.GbxVorschau.ResumeLayout(False)
        Me.GbxVorschauVorjahr.ResumeLayout(False)
        Me.Berechnungsparameter_Beitragsjahr.ResumeLayout(False)
        Me.TabCtlBeitragsberechnung.ResumeLayout(False)
        Me.Tables_Akt_Jahr.ResumeLayout(False)
        Me.GbxMgelö.ResumeLayout(False)
        Me.GbxMgelö.PerformLayout()
        Me.Gelöschte_Mitglieder.ResumeLayout(False)
        Me.Gelöschte_Mitglieder.PerformLayout()
        Me.GbxMlö.ResumeLayout(False)
        Me.GbxMlö.PerformLayout()
        Me.Mitglied_löschen.ResumeLayout(False)
        Me.Mitglied_löschen.PerformLayout()
        Me.GbxNeu.ResumeLayout(False)
        Me.GbxNeu.PerformLayout()
        Me.Neuaufnahme.ResumeLayout(False)
        Me.GbxMitglieder.ResumeLayout(False)
        Me.GbxMitglieder.PerformLayout()
        Me.Mitgliedsdaten_ändern.ResumeLayout(False)
        Me.Mitgliedsdaten_ändern.PerformLayout()
        Me.Mitgliederbestand.ResumeLayout(False)
        Me.Mitgliederbestand.PerformLayout()
        Me.TabCtl.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
