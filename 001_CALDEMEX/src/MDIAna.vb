' Declares the controls and working fields of a Windows Forms form, split across partial class
' parts: menu items, a panel holding two date pickers, a combo box, three buttons, status-bar
' labels and a timer. The working fields are shared by every method of the form rather than passed
' between them.
Imports System.Data.Odbc
Imports System.Threading
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MDIAna
    Inherits System.Windows.Forms.Form

#Disable Warning IDE1006 ' Naming Styles
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in any part of this class attach to these controls, and
    ''' assigning a new object to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents FaturaGidenKutusuMenuItem As ToolStripMenuItem
    Friend WithEvents EnCokSatilanAdetToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EncoksatilanTutarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CokluRafEtiketiYazdirmaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SatısRaporuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PanelGrupBazlıRapor As Panel
    Friend WithEvents DtSonTarih As DateTimePicker
    Friend WithEvents DtIlkTarih As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents CboxGrup As ComboBox
    Friend WithEvents LblGrupadi As Label
    Friend WithEvents GrupBazliSatisRaporuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BtnTaasrimGrupBazli As Button
    Friend WithEvents BtnOnizlemeGrupBazli As Button
    Friend WithEvents BtnKapatGrupBazli As Button
    Friend WithEvents XRaporuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LblBaslik As Label
    Friend WithEvents LblBaslik2 As Label
    Friend WithEvents ToolStripStatusGunSayisi As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusEtiket As ToolStripStatusLabel
    ''' <summary>
    ''' Fully qualified because System.Threading is also imported and has its own Timer; this
    ''' Windows Forms Timer raises Tick on the UI thread, so handlers can touch controls directly.
    ''' </summary>
    Friend WithEvents TimerGunUyari As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusEtiket2 As ToolStripStatusLabel
    Friend WithEvents RafEtiketiTasarımToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UrunEtiketiTasarimToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DovizliRafEtiketiMenuItem As ToolStripMenuItem
#Enable Warning IDE1006 ' Naming Styles

    ''' <summary>
    ''' The initializer runs at construction, so each form instance gets its own Class1 object.
    ''' </summary>
    Dim sifre As New Class1
    Public acilmasayisi As Integer
    Public x As Integer
    Public y As Integer
    ''' <summary>
    ''' No New, so this stays Nothing until a report is assigned; using it earlier throws
    ''' NullReferenceException.
    ''' </summary>
    Dim report1 As FastReport.Report

    Dim rapor As String
    Dim kapat As Integer
    Dim seri As String
    Dim kod1 As String
    Dim ayrac As String
    Dim kod2 As String
    Dim pcount As Integer
    Dim cons As Integer
    Dim psay As Decimal
    ''' <summary>
    ''' These strings start as Nothing, which VB's &amp; operator treats as an empty string.
    ''' </summary>
    Dim SQLQuery As String
    Dim SQLQuery2 As String
    Dim SQLQuery3 As String
    Dim SQLQuery4 As String
    Dim SQLQuery5 As String

End Class
