' Declares part of a Windows Forms form: the controls whose events it handles (list boxes with
' link labels, a combo box, data grid columns, a print dialog, and a tab page with text boxes and
' labels) and class-level fields holding totals, query text, a FastReport report, carrier details
' and flags. Because the class is Partial, these declarations merge with any other Partial
' declaration of FrmSatisIrsaliyesi at compile time. The fields are state that the form's methods
' share between event handlers, so each value persists for the lifetime of one form instance.
Imports System.Xml.Serialization
Imports RestSharp
Imports ExcelDataReader
Imports System.Security.Cryptography
Imports Ionic.Zip
Imports Tulpep.NotificationWindow
Imports System.ComponentModel
Imports InposExt
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSatisIrsaliyesi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents LinkLblHepsinicikart As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' WithEvents lets handlers declared with Handles on these fields attach automatically, and
    ''' assigning a different control instance to such a field moves those handlers to the new
    ''' instance.
    ''' </summary>
    Friend WithEvents LinkLblHepsiniEkle As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLblCikart As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLblEkle As System.Windows.Forms.LinkLabel
    Friend WithEvents SecilenList As System.Windows.Forms.ListBox
    Friend WithEvents KaldirilanList As System.Windows.Forms.ListBox
    Friend WithEvents CboxPlasiyer As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' For the DataGridViewComboBoxColumn fields such as Tur, Birim and Kdv_D_H, a cell value not
    ''' present in the column's items makes the grid raise its DataError event, so code filling
    ''' these cells has to use listed values.
    ''' </summary>
    Friend WithEvents Tur As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents NetTutar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Birim_Puan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Birim_Deger As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Barkod_Kodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stok_Kodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stok_Adi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Miktar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Birim As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Birim_Fiyat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Birim_Fiyat2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kdv_D_H As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Dovizli_Birim_Fiyat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Doviz_Turu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Indirim As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kdv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vergi_Kodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vergi_Orani As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReasonCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tutar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Doviz_Tutari As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kdv_Tutari As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vergi_Tutari As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ozel_Hareket_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Teslimat_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cikis_Izleme_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Siparis_Fis_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Siparis_Tarihi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Odeme_Sekli As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Depo_Kodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Depo_Adi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Puan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Puan_Degeri As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Primary As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents TabTeslimBilgileri As System.Windows.Forms.TabPage
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtTeslialanadsoyad As System.Windows.Forms.TextBox
    Friend WithEvents TxtIslemNo As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents txtteklifislemno As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtteklifno As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label

    ''' <summary>
    ''' Public, unlike the Dim fields below, so other code holding the form instance can read or set
    ''' it, for example before the form is shown.
    ''' </summary>
    Public sbtdepoadi As String
    ''' <summary>
    ''' Dim at class level declares Private fields; until assigned, String fields are Nothing and
    ''' numeric fields are 0.
    ''' </summary>
    Dim teklif_no As String
    Dim servis_no As String
    Dim indirimlitutar As Double
    Dim Yazilitutar As String
    Dim fiyatturu As String
    ''' <summary>
    ''' Holds Nothing until a report is created and assigned, and calling a member on it while it is
    ''' Nothing throws a NullReferenceException.
    ''' </summary>
    Dim report1 As FastReport.Report
    Dim pcount As Integer
    Dim cons As Integer
    ''' <summary>
    ''' Decimal, unlike the Integer fields above, so it holds fractional values in base ten without
    ''' binary rounding.
    ''' </summary>
    Dim psay As Decimal
    ''' <summary>
    ''' SQLQuery through SQLQuery5 are form-wide, so text one handler leaves in them stays visible
    ''' to later handlers until it is overwritten.
    ''' </summary>
    Dim SQLQuery As String
    Dim SQLQuery2 As String
    Dim SQLQuery3 As String
    Dim SQLQuery4 As String
    Dim SQLQuery5 As String

    ''' <summary>
    ''' These Double fields keep their last values across handler calls and return to 0 only when
    ''' reassigned or when a new form instance is created.
    ''' </summary>
    Dim kdvsiztutar As Double
    Dim kdvtutari As Double
    Dim anatutar As Double
    Dim fiyatbirimi As String

    ''' <summary>
    ''' The tasiyici_ fields are Public Strings that start as Nothing, so other code can fill them
    ''' on the form instance, and readers have to allow for Nothing in any field that was never set.
    ''' </summary>
    Public tasiyici_vkntckn As String
    Public tasiyici_adsoyad As String
    Public tasiyici_vergidairesi As String
    Public tasiyici_adres As String
    Public tasiyici_ilce As String
    Public tasiyici_il As String
    Public tasiyici_ulke As String
    Public tasiyici_telefon As String
    Public tasiyici_fax As String
    Public tasiyici_mail As String
    Public tasiyici_website As String
    Public tasiyici_postakodu As String

    ''' <summary>
    ''' Both flags read False until assigned, and uuid, seri and gidenirsno start as Nothing, while
    ''' hmiktar and brfiyat start at 0.
    ''' </summary>
    Private eirsaliyemodulaktif As Boolean
    Private eirsaliyemukellefi As Boolean
    Private uuid As String
    Private seri As String
    Private gidenirsno As String
    Private hmiktar As Double
    Private brfiyat As Double
    Private kdvstr As String

    ''' <summary>
    ''' Starts False on each new form instance and keeps whatever value it is given for that
    ''' instance's lifetime.
    ''' </summary>
    Private uyarildimi As Boolean

End Class
