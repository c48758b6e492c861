' Holds the program's shared state as a module, so every Public field is reachable unqualified
' from any form or class in the project. Field initializers run once, top to bottom, when any
' member is first touched. Values derived from other fields or from the environment are fixed at
' that moment: the user name, the registry sub-key paths, the local address list and the font.
' Most fields start as Nothing, False, 0 or an empty string and are filled by other code. Because
' connections, adapters, tables and form references are single shared slots, the last assignment
' is what every reader sees.
Imports WinSCP
Imports FirebirdSql.Data.FirebirdClient
Imports System.Data
Imports System.Drawing.Printing
Imports System.Security.Principal
Imports System.Net
Imports System.Threading
Imports System.Text
Imports Microsoft.Office.Interop
Imports Microsoft.Win32


''' <summary>
''' There are no locks anywhere in the module, so a background thread such as the one held in
''' pingThread and the UI thread see the same fields without any synchronisation.
''' </summary>
Module ModuleDefinition
    ''' <summary>
    ''' Captured once from the process's Windows identity at module initialization, and it must stay
    ''' above Nutzername because that initializer reads it.
    ''' </summary>
    Private ReadOnly m_User As New WindowsPrincipal(WindowsIdentity.GetCurrent())
    Public Nutzername As String = m_User.Identity.Name
    Public key As String = "" 'Schlüsselwert für Verschlüsselung
    Public KeyName As Object
    Public request As Boolean = False
    Public mailadresses As String = String.Empty
    Public Betreff As String = String.Empty
    ''' <summary>
    ''' Typed as Object, so any value can be stored later and members are resolved late bound; only
    ''' the starting value is a string.
    ''' </summary>
    Public mes As Object = String.Empty
    Public empfänger As Object
    ''' <summary>
    ''' Stays Nothing until some caller assigns an array, so readers must test for Nothing before
    ''' indexing or reading Length.
    ''' </summary>
    Public erg() As String = Nothing
    Public sql As String
    Public RKeyAKS As String = "AKS" 'Registry-Key "Software\NORSANIA\WelviRex"
    Public CnStr As String
    Public DruckSpeicherConnString As String
    Public FbDruckSpeicherConnString As String
    Public FbSKOConnString As String
    Public FibuConnString As String
    Public strFtpUser As String
    Public strFtpPassword As String
    Public Vollversion As Boolean = False
    Public Abbruch As Boolean = False
    Public PrüfTableIstDa As Boolean = False
    Public AbschlussErstellt As Boolean = False
    Public ftp As String = ""
    ''' <summary>
    ''' feld1 through feld46 are 46 separate String slots that all start as Nothing, and they are
    ''' addressed only by their number.
    ''' </summary>
    Public feld1 As String
    Public feld2 As String
    Public feld3 As String
    Public feld4 As String
    Public feld5 As String
    Public feld6 As String
    Public feld7 As String
    Public feld8 As String
    Public feld9 As String
    Public feld10 As String
    Public feld11 As String
    Public feld12 As String
    Public feld13 As String
    Public feld14 As String
    Public feld15 As String
    Public feld16 As String
    Public feld17 As String
    Public feld18 As String
    Public feld19 As String
    Public feld20 As String
    Public feld21 As String
    Public feld22 As String
    Public feld23 As String
    Public feld24 As String
    Public feld25 As String
    Public feld26 As String
    Public feld27 As String
    Public feld28 As String
    Public feld29 As String
    Public feld30 As String
    Public feld31 As String
    Public feld32 As String
    Public feld33 As String
    Public feld34 As String
    Public feld35 As String
    Public feld36 As String
    Public feld37 As String
    Public feld38 As String
    Public feld39 As String
    Public feld40 As String
    Public feld41 As String
    Public feld42 As String
    Public feld43 As String
    Public feld44 As String
    Public feld45 As String
    Public feld46 As String
    Public u As String
    Public pw As String
    ''' <summary>
    ''' Starts True, while the other Boolean flags in the module start False.
    ''' </summary>
    Public sendefehler As Boolean = True
    Public FbDa As FbDataAdapter
    Public TablAdapter As FbDataAdapter

    Public sftp_host1und1 As String = "home000000000.hosting.example"
    Public blNetzwerkverbindung As Boolean = False
    Public blServer As Boolean = False
    ''' <summary>
    ''' Firebird table-name strings. They are Public and not ReadOnly, so any code can overwrite
    ''' them for the rest of the process.
    ''' </summary>
    Public strMandantendatenFb As String = "MANDANTENDATEN"
    Public strBuchhaltungskontenFb As String = "BU_KO"
    Public strBestandskontenFb As String = "BESTANDSKONTEN"
    Public strAufwandskontenFb As String = "AUFWANDSKONTEN"
    Public strBeitragsparameterFb As String = "BEITRAGSPARAMETER"
    Public strAnfangsBestandFb As String = "ANFANGS_BESTAND"
    Public strErtragskontenFb As String = "ERTRAGSKONTEN"
    Public strKassenprüfung As String = "Kassenprüfung"
    Public strKassenprüfungFb As String = "KASSENPRUEFUNG"
    Public strGelöschteDatensätzeFb As String = "GELOE_DATENSAETZE"
    Public strVereinsverzeichnisFb As String = "Vereinsverzeichnis"
    ''' <summary>
    ''' There is one field per year from 2009 to 2030, 22 in all, each holding BEITRAEGE_ plus the
    ''' four-digit year. A later year needs a new field.
    ''' </summary>
    Public strTabellenname_Beiträge_2009 As String = "BEITRAEGE_2009"
    Public strTabellenname_Beiträge_2010 As String = "BEITRAEGE_2010"
    Public strTabellenname_Beiträge_2011 As String = "BEITRAEGE_2011"
    Public strTabellenname_Beiträge_2012 As String = "BEITRAEGE_2012"
    Public strTabellenname_Beiträge_2013 As String = "BEITRAEGE_2013"
    Public strTabellenname_Beiträge_2014 As String = "BEITRAEGE_2014"
    Public strTabellenname_Beiträge_2015 As String = "BEITRAEGE_2015"
    Public strTabellenname_Beiträge_2016 As String = "BEITRAEGE_2016"
    Public strTabellenname_Beiträge_2017 As String = "BEITRAEGE_2017"
    Public strTabellenname_Beiträge_2018 As String = "BEITRAEGE_2018"
    Public strTabellenname_Beiträge_2019 As String = "BEITRAEGE_2019"
    Public strTabellenname_Beiträge_2020 As String = "BEITRAEGE_2020"
    Public strTabellenname_Beiträge_2021 As String = "BEITRAEGE_2021"
    Public strTabellenname_Beiträge_2022 As String = "BEITRAEGE_2022"
    Public strTabellenname_Beiträge_2023 As String = "BEITRAEGE_2023"
    Public strTabellenname_Beiträge_2024 As String = "BEITRAEGE_2024"
    Public strTabellenname_Beiträge_2025 As String = "BEITRAEGE_2025"
    Public strTabellenname_Beiträge_2026 As String = "BEITRAEGE_2026"
    Public strTabellenname_Beiträge_2027 As String = "BEITRAEGE_2027"
    Public strTabellenname_Beiträge_2028 As String = "BEITRAEGE_2028"
    Public strTabellenname_Beiträge_2029 As String = "BEITRAEGE_2029"
    Public strTabellenname_Beiträge_2030 As String = "BEITRAEGE_2030"

    'Registry-Key Mdw-Einstellungen
    Public strRegKeyBasis As String = "Software\NORSANIA\WelviRex"
    ''' <summary>
    ''' Concatenated once at initialization, so it only works because strRegKeyBasis is declared
    ''' above it. Changing strRegKeyBasis afterwards does not update this path or strRegKeyDB.
    ''' </summary>
    Public strRegKeyVerValKeys As String = strRegKeyBasis & "\VerValKeys"
    Public strRegKeyDB As String = strRegKeyBasis & "\DB"

    'Registry-Einstellungen für Office_Dokumente
    Public strNameEinladungDruckvorlage As String = "EinladungPers.dot"
    Public strNameRgDruckvorlage As String = "RgV.dot"

    'Registry-Einstellungen für FIREBIRD
    Public strFirebird32AktuellerInst_Name As String = "Firebird-2.5.6.27020_0_Win32"
    Public strFirebird64AktuellerInst_Name As String = "Firebird-2.5.6.27020_0_x64.exe"

    ''' <summary>
    ''' Both stay Nothing until some code opens a key into them, so every use needs a Nothing check
    ''' or must come after that open.
    ''' </summary>
    Public HKLM64 As RegistryKey = Nothing
    Public rk2 As RegistryKey = Nothing
    ''' <summary>
    ''' Resolved by a DNS lookup of the local host name during module initialization. If the lookup
    ''' throws, the exception surfaces as a TypeInitializationException on the first access to any
    ''' member of the module, not only this one.
    ''' </summary>
    Public Addresslist As IPAddress() = Dns.GetHostEntry(Dns.GetHostName()).AddressList

    'Lizenzdatei
    Public strXmlLizenzDateiName As String = "GSVLizenz"
    ''' <summary>
    ''' Element names used in the licence XML file: a group element plus named entries and the
    ''' numbered Parameter4 through Parameter16.
    ''' </summary>
    Public strXmlLizenzElementgruppenName As String = "Parameter"
    Public Lizenzschlüssel As String = "Lizenzschlüssel"
    Public AktDatum As String = "AktDatum"
    Public ProgrammName As String = "ProgrammName"
    Public strXmlLizenzElement4Name As String = "Parameter4"
    Public strXmlLizenzElement5Name As String = "Parameter5"
    Public strXmlLizenzElement6Name As String = "Parameter6"
    Public strXmlLizenzElement7Name As String = "Parameter7"
    Public strXmlLizenzElement8Name As String = "Parameter8"
    Public strXmlLizenzElement9Name As String = "Parameter9"
    Public strXmlLizenzElement10Name As String = "Parameter10"
    Public strXmlLizenzElement11Name As String = "Parameter11"
    Public strXmlLizenzElement12Name As String = "Parameter12"
    Public strXmlLizenzElement13Name As String = "Parameter13"
    Public strXmlLizenzElement14Name As String = "Parameter14"
    Public strXmlLizenzElement15Name As String = "Parameter15"
    Public strXmlLizenzElement16Name As String = "Parameter16"

    'Lizenzkey
    Public strSalt As String = "<LICENSE_SALT>"
    Public strSystemMDWPath As String = ""
    Public strAngemeldeterUser As String = ""

    ''' <summary>
    ''' An untyped Hashtable, so keys and values come back as Object and must be cast by the reader.
    ''' </summary>
    Public htControls As Hashtable
    Public sb As StringBuilder
    Public intQ As Integer
    Public r As Integer
    Public frmPLZ_Migration As FormPLZ_Migration
    Public TextArt As String
    Public TextOrt As String
    Public TextBeginn As String

    Public strStartPfad As String = ""

    Public _frmDruckOptionen As frmDruckOptionen

    ''' <summary>
    ''' Stays Nothing until a list is created and assigned, so Add or indexing before that throws a
    ''' NullReferenceException.
    ''' </summary>
    Public cellHeights As List(Of Short)

    Public frmDrucken As DruckenRechnungen
    Public _DruckenRechnungenAnlage As DruckenRechnungenAnlage
    ''' <summary>
    ''' All of these DataTable and adapter fields are shared references. Filling or clearing one of
    ''' them from one form changes what every other form bound to it sees.
    ''' </summary>
    Public tblVereinsdaten As System.Data.DataTable
    Public AnfangsbestandTable As System.Data.DataTable
    Public Tbl_BEITRAGSPARAMETER_Temp As DataTable
    Public Tbl_Beiträge_Temp As System.Data.DataTable
    Public BestandskontenTable As System.Data.DataTable
    Public BuchhaltungskontenTable As System.Data.DataTable
    Public MandantendatenTable As System.Data.DataTable
    Public PrüfungTable As System.Data.DataTable
    Public MitgliederverzeichnisTableAlt As System.Data.DataTable
    Public GelöschteDatensätze As DataTable
    Public GelöschteDatensätzeAlt As System.Data.DataTable
    Public BeitragsparaTable As System.Data.DataTable
    Public EinzermTable As System.Data.DataTable
    Public BeitragsparameterTable As System.Data.DataTable
    Public BeitragsberechnungsTable As System.Data.DataTable
    Public Beiträge_2010Table As System.Data.DataTable
    Public RgV2010Table As System.Data.DataTable
    Public Beiträge_2011Table As System.Data.DataTable
    Public RgV2011Table As System.Data.DataTable
    Public RgV2013Table As System.Data.DataTable
    Public RgVTable As System.Data.DataTable
    Public FbDastrBuchhaltungskontenFb As FirebirdSql.Data.FirebirdClient.FbDataAdapter
    Public FbDastrKassenprüfungFb As FirebirdSql.Data.FirebirdClient.FbDataAdapter
    Public FbDaLage As FbDataAdapter

    Public tblBestandUmschlüsselung As DataTable
    Public tblErtragUmschlüsselung As DataTable
    Public tblAufwandUmschlüsselung As DataTable

    Public Result As DialogResult

    Public BasisKey As RegistryKey

    ''' <summary>
    ''' There is a single connection slot per database, so opening, closing or replacing FbCn
    ''' affects every command and adapter that was built on it.
    ''' </summary>
    Public FbCn As FbConnection
    Public FbCnFibu As FbConnection
    Public Cmd As OleDb.OleDbCommand
    Public FbCmd As FbCommand
    Public Da As OleDb.OleDbDataAdapter
    Public Da1 As OleDb.OleDbDataAdapter
    Public Da2 As OleDb.OleDbDataAdapter
    Public Da3 As OleDb.OleDbDataAdapter
    Public Da4 As OleDb.OleDbDataAdapter
    Public Dr As OleDb.OleDbDataReader
    Public FbDr As FbDataReader

    Public tblPLZ As DataTable
    Public dvB As DataView
    Public dvA As DataView
    Public dvE As DataView

    Public Datum As DateTime
    Public blEndbestandVorhanden As Boolean
    Public intCounter As Integer = 0
    ''' <summary>
    ''' One declaration creates three BindingSource fields, bs, bs1 and bs2, and all of them start
    ''' as Nothing.
    ''' </summary>
    Public bs As BindingSource, bs1 As BindingSource, bs2 As BindingSource
    Public client As TextBox
    Public clienttext As String = String.Empty
    Public mypath As String = Nothing

    Public mldgKeinNetzwerk As String = "Zur Zeit besteht keine Internetverbindung"

    Public AccessInstalliert As Boolean = False
    Public WordInstalliert As Boolean = False

    Public pingThread As System.Threading.Thread
    Public strPingURLCynetor As String = "www.software-vendor.example"
    Public strPingURLNorsania As String = "www.vendor-home.example"
    Public strVerbindungsstringphpFiles As String = "http://www.software-vendor.example/phpfiles/Test/"
    Public strHeadertextBelegnummer As String = "Beleg- nummer"
    Public strHeadertextBelegdatum As String = "Beleg- datum"
    Public strHeadertextBuchungstext As String = "Buchungs- text"
    Public strEMailAdresseLeer As String = "unbekannt"

    Public strFontTahomaName As String = "Tahoma"
    ''' <summary>
    ''' Built at initialization as 10-point Tahoma from strFontTahomaName. It is never disposed
    ''' here, so it lives for the whole process.
    ''' </summary>
    Public tmpFont As New Drawing.Font(strFontTahomaName, 10)

    Public strNeuerDrucker As String = ""
    Public strStandardDrucker As String = ""
    ''' <summary>
    ''' Both colours start as White.
    ''' </summary>
    Public clrTextfarbe As Color = Color.White
    Public clrHintergrund As Color = Color.White
    Public strNichtBelegt As String = "nicht belegt"
    Public blFibu_komplett_laden As Boolean = False

    'Registry-Schlüssel
    Public RegKeyCKey As Integer

    Public wertRegCV As Integer = 0

    ''' <summary>
    ''' One As clause applies to every name in the list, so all fourteen names here are String. The
    ''' col numbers are split across three declarations: this one String, col6 to col8 plus col10
    ''' and col11 Double, and col14 and col17 DateTime.
    ''' </summary>
    Public col1, col2, col3, col4, col5, col9, col12, col13, col15, col16, wert4, wert5, wert9, wert14 As String
    ''' <summary>
    ''' All twelve names here are Double.
    ''' </summary>
    Public col6, col7, col8, col10, col11, wert6, wert7, wert8, wert10, wert11, wert12, wert13 As Double
    ''' <summary>
    ''' Both are DateTime and start as DateTime.MinValue until assigned.
    ''' </summary>
    Public col14, col17 As DateTime
    Public counter1 As Integer = 0

    Public RegistrationKey As Integer = 0
    Public genStartwert As Integer
    Public i As Integer
    ''' <summary>
    ''' index and anzahl are module-level Integers, so two routines that use them at the same time,
    ''' including nested calls in one chain, overwrite each other's value.
    ''' </summary>
    Public index As Integer
    Public anzahl As Integer
    Public a As Integer

    Public strKennwort As String = ""

    ''' <summary>
    ''' Starts False and stays False until other code sets it.
    ''' </summary>
    Public LizenzA As Boolean = False


End Module
