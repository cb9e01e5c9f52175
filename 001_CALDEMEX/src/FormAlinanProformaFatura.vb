' Declares, as one part of a partial Windows Forms form class, the link labels, list boxes, combo
' box, text box, label and DataGridView column objects the form uses, followed by private fields
' for amounts, strings, counters, data sets and binding sources. No member here assigns these
' fields, so each starts at its type's default (Nothing, zero or False), except cols, which is
' created whenever the form is constructed.
Imports System.ComponentModel
Imports ExcelDataReader
Imports FastReport
Imports FastReport.Data
Imports FastReport.Barcode
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Web.Script.Serialization
Imports RestSharp
Imports System.Math
Imports System.Web.Script.Services
Imports System.Web.Services
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormAlinanProformaFatura
    Inherits System.Windows.Forms.Form

    'Windows Form Designer tarafından gerekli
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets handlers attach through Handles clauses, and assigning a
    ''' new object to one of these fields moves those handlers onto that object.
    ''' </summary>
    Friend WithEvents LinkLblHepsinicikart As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLblHepsiniEkle As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLblCikart As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLblEkle As System.Windows.Forms.LinkLabel
    Friend WithEvents SecilenList As System.Windows.Forms.ListBox
    Friend WithEvents KaldirilanList As System.Windows.Forms.ListBox
    Friend WithEvents CboxPlasiyer As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Tur, Birim and Kdv_D_H are combo box columns, so their cells pick values from a dropdown
    ''' item list; every other grid column here is a plain text box column.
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
    Friend WithEvents TxtIslemNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label

    ''' <summary>
    ''' sbtdepoadi is the only Public field; fields declared with Dim at class level are Private to
    ''' this form.
    ''' </summary>
    Public sbtdepoadi As String
    Dim faturaprimary As String
    Dim indirimlitutar As Double
    Dim fiyatturu As String

    ''' <summary>
    ''' The single As clause types both pcount and cons as Integer.
    ''' </summary>
    Dim pcount, cons As Integer
    ''' <summary>
    ''' psay is Decimal while indirimlitutar, kdvsiztutar, kdvtutari and anatutar are Double, so a
    ''' result of mixing them is Double and needs CDec to go back into psay when Option Strict is
    ''' On.
    ''' </summary>
    Dim psay As Decimal
    Dim uyari As Integer
    ''' <summary>
    ''' bin, bind, ds and dsd stay Nothing until assigned, so using any of them earlier throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim bin As BindingSource
    Dim ds As DataSet
    Dim bind As BindingSource
    Dim dsd As DataSet
    Dim kdvsiztutar As Double
    Dim kdvtutari As Double
    Dim anatutar As Double
    Dim fiyatbirimi As String
    Dim kdvstr As String
    ''' <summary>
    ''' This declaration creates a ListBox for every form instance but does not add it to the form's
    ''' Controls collection, so it is not shown unless added elsewhere.
    ''' </summary>
    Dim cols As New ListBox
    Dim uyarildimi As Boolean


End Class
