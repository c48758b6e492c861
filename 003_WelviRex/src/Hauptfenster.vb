' Declares the controls and per-instance state of the Hauptfenster form, a partial class that
' inherits from the Windows Forms Form class. The controls include nested tab controls and tab
' pages, group boxes, list views, masked text boxes, grid text columns, binding sources, split
' containers and a toolbar, all held as Friend WithEvents fields. Below them are private working
' fields for Firebird database access, Word automation, a web client, data tables and many string
' slots, and every instance method of the class shares them. The alias VB for
' Microsoft.VisualBasic lets code call runtime functions such as VB.Left without clashing with
' same-named Form members like Left.
Imports System.ComponentModel
Imports FirebirdSql.Data.FirebirdClient
Imports System.Net
Imports WinSCP
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a container of type IContainer that starts as Nothing. A Container disposes the
    ''' components added to it when it is itself disposed, so non-visual parts registered there do
    ''' not need their own cleanup.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend lets any code in the same assembly reach each control. WithEvents keeps Handles
    ''' clauses tied to the field rather than to one object, so assigning a new control to the field
    ''' detaches handlers from the old one and attaches them to the new one.
    ''' </summary>
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl4 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    ''' <summary>
    ''' A MaskedTextBox returns Text with or without literal characters depending on its
    ''' TextMaskFormat, and MaskCompleted tells whether every required position is filled. Check it
    ''' before parsing the text as a number or date.
    ''' </summary>
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents MaskedTextBox2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' DateTimePicker.Value is always a full DateTime that includes a time of day. Comparing it
    ''' with a pure date therefore needs Value.Date, or values from the same day can compare
    ''' unequal.
    ''' </summary>
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage15 As System.Windows.Forms.TabPage
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox44 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox45 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox46 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage16 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl5 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage17 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage18 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl6 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage19 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents MaskedTextBox3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents TabPage20 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage21 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents MaskedTextBox4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage22 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' DataGridView text columns show the bound field named by their DataPropertyName, not the
    ''' field whose name matches theirs here, so renaming either one leaves the binding unchanged.
    ''' </summary>
    Friend WithEvents UnfallversicherungDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KreiszuschußDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SonstBeitragGesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A BindingSource sits between a data source and its bound controls and tracks the current row
    ''' through Position. Moving Position on it moves every control bound to it together.
    ''' </summary>
    Friend WithEvents BeitragsparameterBS As System.Windows.Forms.BindingSource
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' These unqualified names, such as BindingSource, SplitContainer and ToolStrip, resolve only
    ''' through a project-wide import of System.Windows.Forms, because this file's own Imports do
    ''' not list that namespace.
    ''' </summary>
    Friend WithEvents Beiträge2010BS As BindingSource
    Friend WithEvents Gelöschte_DatensätzeBS As BindingSource
    Friend WithEvents MandantendatenBS As BindingSource
    Friend WithEvents BeitragsberechnungBS As BindingSource
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents SplitContainer1 As SplitContainer
    ''' <summary>
    ''' The order in which the buttons and separators are declared has no effect on the toolbar.
    ''' Their display order comes from the order they hold in the ToolStrip's Items collection.
    ''' </summary>
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripButton5 As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator

    ''' <summary>
    ''' Plain instance strings with no initializer, so each one is Nothing until a method assigns
    ''' it.
    ''' </summary>
    Private neu As String
    Private col As String
    Private answer As String
    ''' <summary>
    ''' The only Public field among these declarations, so code outside the assembly can read and
    ''' write it too. As a Double with no initializer it starts at 0.0.
    ''' </summary>
    Public st As Double
    ''' <summary>
    ''' Holds a COM automation reference to Word through the Microsoft.Office.Interop import. A Word
    ''' process started through it keeps running outside this program until Quit is called on it.
    ''' </summary>
    Private WdApp As Word.Application
    Private myWebClient As Net.WebClient
    Private SplitArray() As String
    ''' <summary>
    ''' An array field with no initializer, so it is Nothing rather than empty. A reader must test
    ''' for Nothing before taking Length or looping over it.
    ''' </summary>
    Private foundrows() As DataRow
    Private strParameterSpalte As String
    Private searchresult As DataTable
    ''' <summary>
    ''' A Firebird command builder creates INSERT, UPDATE and DELETE commands for a data adapter
    ''' from that adapter's SELECT command. It can only do so when the SELECT returns a primary-key
    ''' or unique column, and it must be rebuilt if that SELECT changes.
    ''' </summary>
    Private FbCb As FbCommandBuilder
    Private NumInput As ClassNumInput
    ''' <summary>
    ''' In Visual Basic an As clause at the end of a list types every name in it. Each of these
    ''' three lines therefore declares eleven String fields, and the three lines together give 33
    ''' fields, f1 through f33, all Nothing at first.
    ''' </summary>
    Private f1, f2, f3, f4, f5, f6, f7, f8, f9, f10, f11 As String
    Private f12, f13, f14, f15, f16, f17, f18, f19, f20, f21, f22 As String
    Private f23, f24, f25, f26, f27, f28, f29, f30, f31, f32, f33 As String
    Private strZellWertVorÄnderung As String
    ''' <summary>
    ''' None of the DataTable fields is created here. Each must be assigned a table before its Rows
    ''' or Columns are used; otherwise the first access throws a NullReferenceException.
    ''' </summary>
    Private tblBestand As DataTable
    Private tblAufwand As DataTable
    Private tblErtrag As DataTable
    Private tblSummen As DataTable
    ''' <summary>
    ''' Declared As Object, so it can hold any value. With Option Strict On, code must cast it back
    ''' to a specific type, for example with DirectCast, before it can use that type's members.
    ''' </summary>
    Private dgvAktiveZelle As Object
    Private strWertNegativ As String
    Private strWert As String
    Private tblBestandUmschlüsselungAbschluss As DataTable
    Private tblErtragUmschlüsselungAbschluss As DataTable
    Private tblAufwandUmschlüsselungAbschluss As DataTable
    ''' <summary>
    ''' Unlike the controls, this form field is not WithEvents. Handlers for its events, such as
    ''' FormClosed, must therefore be attached with AddHandler and removed with RemoveHandler, not
    ''' bound through Handles clauses.
    ''' </summary>
    Private _FrmRechnungsarchiv As FrmRechnungsarchiv
End Class
