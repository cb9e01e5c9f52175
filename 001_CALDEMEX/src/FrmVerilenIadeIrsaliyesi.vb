' Holds one part of a Windows Forms class. It declares control fields WithEvents so that event
' handlers elsewhere in the class can attach through Handles clauses. It also declares plain
' fields for amounts, SQL text, report and printing state. No methods live here, so every field
' keeps its type default until other code assigns it. The FastReport import supplies the Report
' type used by report1.
Imports FastReport
Imports System.Drawing.Printing
Imports System.Management
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVerilenIadeIrsaliyesi
    Inherits System.Windows.Forms.Form

    'Windows Form Designer için gerekli

    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' Friend makes each control reachable from anywhere in the assembly. WithEvents lets a Handles
    ''' clause bind to the control's events, and assigning a new instance moves those handlers to
    ''' it.
    ''' </summary>
    Friend WithEvents LinkLblHepsinicikart As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLblHepsiniEkle As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLblCikart As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLblEkle As System.Windows.Forms.LinkLabel
    Friend WithEvents KaldirilanList As System.Windows.Forms.ListBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TextBox63 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents CBoxAracPlaka As ComboBox
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents SatırEkleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents CariKartaAitHareketlerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents StokKartınaAitHareketlerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents Panel3 As Panel
    Friend WithEvents TextBox62 As TextBox
    Friend WithEvents Label68 As Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents Panel4 As Panel
    Friend WithEvents YazdirmaPaneli As GroupBox
    Friend WithEvents Button12 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Button14 As Button
    Friend WithEvents ListView1 As ListView
    Friend WithEvents ımageList1 As ImageList
    Friend WithEvents TabTeslimBilgileri As TabPage
    Friend WithEvents Label9 As Label
    Friend WithEvents TxtTeslialanadsoyad As TextBox
    Friend WithEvents TxtIslemNo As TextBox
    Friend WithEvents Label27 As Label

    ''' <summary>
    ''' Public, so callers can set it before showing the form. As a String field it starts as
    ''' Nothing.
    ''' </summary>
    Public sbtdepoadi As String

    Private teklif_no As String
    Private servis_no As String
    Private indirimlitutar As Double
    Private Yazilitutar As String
    Private fiyatturu As String
    ''' <summary>
    ''' A class-level Dim is Private. This field stays Nothing until a Report is created and
    ''' assigned.
    ''' </summary>
    Dim report1 As Report
    ''' <summary>
    ''' Integer and Decimal fields start at 0.
    ''' </summary>
    Dim pcount As Integer
    Dim cons As Integer
    Dim psay As Decimal
    ''' <summary>
    ''' In VB.NET the one As clause types all five names as String.
    ''' </summary>
    Dim SQLQuery, SQLQuery2, SQLQuery3, SQLQuery4, SQLQuery5 As String
    Dim kdvsiztutar As Double
    Dim kdvtutari As Double
    Dim anatutar As Double
    Dim fiyatbirimi As String
    ''' <summary>
    ''' Public like sbtdepoadi, and the single As String applies to all twelve names.
    ''' </summary>
    Public tasiyici_vkntckn, tasiyici_adsoyad, tasiyici_vergidairesi, tasiyici_adres, tasiyici_ilce, tasiyici_il, tasiyici_ulke, tasiyici_telefon, tasiyici_fax, tasiyici_mail, tasiyici_website, tasiyici_postakodu As String
    'Taşıyıcı bilgileri e irsaliye kısmıyla ilgili değişkenler tanımlandı.
    Private eirsaliyemodulaktif As Boolean
    ''' <summary>
    ''' Booleans start False, Doubles start 0 and Strings start Nothing, so any read before
    ''' assignment sees those values.
    ''' </summary>
    Private eirsaliyemukellefi As Boolean
    Private uuid As String
    Private seri As String
    Private gidenirsno As String
    Private hmiktar As Double
    Private brfiyat As Double
    Private kdvstr As String
    Private uyarildimi As Boolean

End Class
