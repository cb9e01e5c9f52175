' Declares the form's part of a Windows Forms class: designer control fields, DataGridView column
' fields, and class-level state variables for amounts, flags, identifiers, SQL text and a
' FastReport report. Controls are declared Friend WithEvents, so other code in the assembly can
' reach them and Handles clauses can bind to their events. The state fields sit at class level, so
' every method of the form shares the same values between calls.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports FastReport
Imports FastReport.Utils
Imports InposExt
Imports Ini_Dosya_E
Imports Ionic.Zip
Imports RestSharp
Imports System.Management
Imports System.Web.Script.Serialization



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVerilenFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container field of the standard designer pattern for non-visual components. It is Nothing
    ''' until it is assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new object to any of these fields moves its Handles-bound event
    ''' handlers to that object. Setting a field to Nothing detaches them.
    ''' </summary>
    Friend WithEvents efaturatimer As Timer
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button20 As Button
    Friend WithEvents TextBox26 As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents Label71 As Label
    Friend WithEvents TextBox64 As TextBox
    Friend WithEvents Button5 As Button
    Friend WithEvents Label70 As Label
    Friend WithEvents Label69 As Label
    Friend WithEvents TextBox63 As TextBox
    Friend WithEvents TextBox62 As TextBox
    Friend WithEvents Label68 As Label
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents BarkodGirisiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PanelKolon As Panel
    Friend WithEvents Label49 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents BtnKolonIptal As Button
    Friend WithEvents BtnKolonKaydet As Button
    Friend WithEvents Label47 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents LinkLblHepsinicikart As LinkLabel
    Friend WithEvents LinkLblHepsiniEkle As LinkLabel
    Friend WithEvents LinkLblCikart As LinkLabel
    Friend WithEvents LinkLblEkle As LinkLabel
    Friend WithEvents SecilenList As ListBox
    Friend WithEvents KaldirilanList As ListBox
    Friend WithEvents CboxPlasiyer As ComboBox
    ''' <summary>
    ''' Declaring the columns as fields lets code address them by name instead of by index or header
    ''' text. ComboBox columns limit a cell's choices to their item list.
    ''' </summary>
    Friend WithEvents Tur As DataGridViewComboBoxColumn
    Friend WithEvents NetTutar As DataGridViewTextBoxColumn
    Friend WithEvents Birim_Puan As DataGridViewTextBoxColumn
    Friend WithEvents Birim_Deger As DataGridViewTextBoxColumn
    Friend WithEvents Barkod_Kodu As DataGridViewTextBoxColumn
    Friend WithEvents Stok_Kodu As DataGridViewTextBoxColumn
    Friend WithEvents Stok_Adi As DataGridViewTextBoxColumn
    Friend WithEvents Miktar As DataGridViewTextBoxColumn
    Friend WithEvents Birim As DataGridViewComboBoxColumn
    Friend WithEvents Birim_Fiyat As DataGridViewTextBoxColumn
    Friend WithEvents Birim_Fiyat2 As DataGridViewTextBoxColumn
    Friend WithEvents Kdv_D_H As DataGridViewComboBoxColumn
    Friend WithEvents Dovizli_Birim_fiyat As DataGridViewTextBoxColumn
    Friend WithEvents Doviz_Turu As DataGridViewTextBoxColumn
    Friend WithEvents Indirim As DataGridViewTextBoxColumn
    Friend WithEvents Kdv As DataGridViewTextBoxColumn
    Friend WithEvents Vergi_Kodu As DataGridViewTextBoxColumn
    Friend WithEvents Vergi_Orani As DataGridViewTextBoxColumn
    Friend WithEvents ReasonCode As DataGridViewTextBoxColumn
    Friend WithEvents Tutar As DataGridViewTextBoxColumn
    Friend WithEvents Doviz_Tutari As DataGridViewTextBoxColumn
    Friend WithEvents Kdv_Tutari As DataGridViewTextBoxColumn
    Friend WithEvents Vergi_Tutari As DataGridViewTextBoxColumn
    Friend WithEvents Ozel_Hareket_No As DataGridViewTextBoxColumn
    Friend WithEvents Teslimat_No As DataGridViewTextBoxColumn
    Friend WithEvents Cikis_Izleme_No As DataGridViewTextBoxColumn
    Friend WithEvents Siparis_fis_no As DataGridViewTextBoxColumn
    Friend WithEvents Siparis_Tarihi As DataGridViewTextBoxColumn
    Friend WithEvents Odeme_Sekli As DataGridViewTextBoxColumn
    Friend WithEvents Depo_Kodu As DataGridViewTextBoxColumn
    Friend WithEvents Depo_Adi As DataGridViewTextBoxColumn
    Friend WithEvents Puan As DataGridViewTextBoxColumn
    Friend WithEvents Puan_Degeri As DataGridViewTextBoxColumn
    Friend WithEvents Primary As DataGridViewTextBoxColumn
    Friend WithEvents TxtIslemNo As TextBox
    Friend WithEvents Label73 As Label
    Friend WithEvents txtETTN As TextBox
    Friend WithEvents Lblettn As Label

#Region "Değişkenler"

    ''' <summary>
    ''' Class-level Dim fields are Private. Only iskonto_orani and sbtdepoadi are Public and
    ''' readable from outside the form.
    ''' </summary>
    Private fiyatturu As String
    Public iskonto_orani As String
    Public sbtdepoadi As String
    ''' <summary>
    ''' Numeric fields start at 0 and strings start as Nothing until assigned. Code that reads them
    ''' before assignment gets those defaults, not empty text.
    ''' </summary>
    Dim indirimlitutar As Double
    Dim Yazilitutar As String
    Dim pcount As Integer
    Dim cons As Integer
    Dim psay As Decimal
    Dim uyari As Integer

    Dim kdvsiztutar As Double
    Dim kdvtutari As Double
    Dim anatutar As Double
    Private fiyatbirimi As String
    ''' <summary>
    ''' These Boolean flags start False, so any branch that checks them stays off until they are
    ''' set.
    ''' </summary>
    Private efaturamodulaktif As Boolean
    Private efaturamukellefi As Boolean
    Private sessionid As String
    Private uuid As String
    Private seri As String
    Private gidenfatno As String
    Private earsivmodulaktif As Boolean


    ''' <summary>
    ''' report1 is Nothing until a FastReport.Report is assigned to it. Members called on it before
    ''' then throw a NullReferenceException.
    ''' </summary>
    Dim report1 As FastReport.Report
    ''' <summary>
    ''' These query strings are shared fields, so one method's text stays in place until another
    ''' method overwrites it.
    ''' </summary>
    Dim SQLQuery As String
    Dim SQLQuery2 As String
    Dim SQLQuery3 As String
    Dim SQLQuery4 As String
    Dim SQLQuery5 As String
    Dim kdvstr As String


    ''' <summary>
    ''' uyarildimi starts False and keeps its value for as long as this form instance lives.
    ''' </summary>
    Dim uyarildimi As Boolean
#End Region

End Class
