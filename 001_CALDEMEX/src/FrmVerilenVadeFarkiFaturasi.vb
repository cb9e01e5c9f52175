' Declares the controls and per-instance state of a Windows Forms form that inherits Form. The
' form holds grids, text boxes, date pickers, combo boxes, a BindingNavigator, two timers and a
' FastReport Report, along with numeric, string and flag fields. Every field is an instance
' member, so two open copies of the form keep separate totals, session values and query text. The
' Imports lines bring FastReport, SqlClient, mail, RestSharp, WMI, threading and the members of
' Cls_Log into scope, so code in this class can name them without qualification.
Imports FastReport.Data
Imports FastReport
Imports FastReport.Utils
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports InposExt
Imports InposExt.Document
Imports RestSharp
Imports System.Management
Imports System.Threading
Imports CALDEMEX.Cls_Log

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVerilenVadeFarkiFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container that components can be added to so they are disposed together with the form; it
    ''' stays Nothing until something creates it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend WithEvents makes each control field reachable from anywhere in the assembly.
    ''' Reassigning such a field unhooks any Handles-clause handlers from the old control and hooks
    ''' them to the new one.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents DataGridKalemler As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents DataGridView10 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView9 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents BtnIptal As System.Windows.Forms.Button
    Friend WithEvents BtnKaydet As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents txtutar As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents DataGridView8 As System.Windows.Forms.DataGridView
    Friend WithEvents TxtVergiDairesi As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtIrsaliyeNo As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DtIrsaliyeTarihi As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Dtfaturatarihi As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents txtfaturano As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Picturefatura As System.Windows.Forms.PictureBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtcariadi As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView5 As System.Windows.Forms.DataGridView
    Friend WithEvents txtcarikod As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtsiparisno As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView13 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Keeping grid columns as fields lets code address a cell by column, for example
    ''' row.Cells(Degeri.Index), instead of by a hard-coded position number.
    ''' </summary>
    Friend WithEvents Ad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Degeri As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A BindingNavigator acts only on the BindingSource assigned to its BindingSource property.
    ''' Buttons set as its AddNewItem and DeleteItem call AddNew and RemoveCurrent on that source
    ''' when clicked.
    ''' </summary>
    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents DtOdemeTarihi As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox53 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox55 As System.Windows.Forms.TextBox
    Friend WithEvents DtTasimaTarihi As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents TextBox54 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' These nine column fields work like Ad and Degeri: each column object can be used to find its
    ''' Index or change its settings at run time.
    ''' </summary>
    Friend WithEvents Tur As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kdv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tutar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kdv_Tutari As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents K_Vade_Farki As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vergi_Kodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vergi_Orani As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReasonCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vergi_Tutari As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    ''' <summary>
    ''' System.Windows.Forms.Timer raises Tick on the UI thread, so a handler can touch controls
    ''' directly, but a slow handler freezes the form until it returns. Neither timer runs until it
    ''' is enabled.
    ''' </summary>
    Friend WithEvents earsivtimer As System.Windows.Forms.Timer
    Friend WithEvents efaturatimer As System.Windows.Forms.Timer
    Friend WithEvents CboxPlasiyer As System.Windows.Forms.ComboBox
    Friend WithEvents TxtIslemNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TxtToplamEkVergiler As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtETTN As System.Windows.Forms.TextBox
    Friend WithEvents Lblettn As System.Windows.Forms.Label
    ''' <summary>
    ''' Class-level Dim is Private, so these values persist between event handlers for the life of
    ''' the form and start at 0 or Nothing. The Double fields can pick up binary rounding
    ''' remainders: 0.1 + 0.2 gives 0.30000000000000004. psay is Decimal and keeps base-10 digits
    ''' exactly.
    ''' </summary>
    Dim indirimlitutar As Double
    Dim Yazilitutar As String
    ''' <summary>
    ''' Int32 and Integer are the same type, so pcount and cons share the range -2,147,483,648 to
    ''' 2,147,483,647. By default, VB arithmetic that goes past it raises OverflowException.
    ''' </summary>
    Dim pcount As Int32
    Dim cons As Integer
    Dim psay As Decimal
    Dim uyari As Integer
    Dim kdvsiztutar As Double
    Dim kdvtutari As Double
    Dim anatutar As Double
    Dim fiyatbirimi As String
    ''' <summary>
    ''' Boolean fields start False. String fields start as Nothing: VB's &amp; operator treats
    ''' Nothing as an empty string, but calling a method such as Trim on it throws
    ''' NullReferenceException.
    ''' </summary>
    Private efaturamodulaktif As Boolean
    Private efaturamukellefi As Boolean
    Private sessionid As String
    Private uuid As String
    Private seri As String
    Private gidenfatno As String
    Private earsivmodulaktif As Boolean
    ''' <summary>
    ''' report1 is Nothing until a Report is assigned, so anything that prepares or shows it must
    ''' run after that assignment.
    ''' </summary>
    Private report1 As Report
    ''' <summary>
    ''' These query strings are shared by every method of the form, so text left by one call stays
    ''' in the field until some later code overwrites it.
    ''' </summary>
    Dim SQLQuery As String
    Dim SQLQuery2 As String
    Dim SQLQuery3 As String
    Dim SQLQuery4 As String
    Dim SQLQuery5 As String
    ''' <summary>
    ''' uyarildimi starts False for each new form instance and keeps whatever value was last set
    ''' until the form is gone.
    ''' </summary>
    Dim uyarildimi As Boolean
End Class
