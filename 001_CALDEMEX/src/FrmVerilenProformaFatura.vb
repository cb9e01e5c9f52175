' Declares part of a Windows Forms form: the designer-created controls for a panel with two list
' boxes, add and remove links and save and cancel buttons, a combo box, a text box and the columns
' of a line-item grid. It then declares form-level working fields that the form's methods share:
' amounts, counters, e-invoice and e-archive flags, two dataset and binding-source pairs, a
' FastReport report and SQL query text.
Imports System.Data.SqlClient
Imports FastReport
Imports RestSharp
Imports System.Web.Script.Serialization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVerilenProformaFatura
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets the form's handlers attach to these controls through Handles clauses, and
    ''' assigning a different control to one of these fields moves those handlers to it.
    ''' </summary>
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
    Friend WithEvents Label10 As Label
    ''' <summary>
    ''' Tur, Birim and Kdv_D_H are combo-box columns, so a cell value missing from the column's item
    ''' list raises the grid's DataError event; the other columns are free-text cells whose values
    ''' must be parsed before any arithmetic.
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
    Friend WithEvents Dovizli_Birim_Fiyat As DataGridViewTextBoxColumn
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
    Friend WithEvents Siparis_Fis_No As DataGridViewTextBoxColumn
    Friend WithEvents Siparis_Tarihi As DataGridViewTextBoxColumn
    Friend WithEvents Odeme_Sekli As DataGridViewTextBoxColumn
    Friend WithEvents Depo_Kodu As DataGridViewTextBoxColumn
    Friend WithEvents Depo_Adi As DataGridViewTextBoxColumn
    Friend WithEvents Puan As DataGridViewTextBoxColumn
    Friend WithEvents Puan_Degeri As DataGridViewTextBoxColumn
    Friend WithEvents Primary As DataGridViewTextBoxColumn
    Friend WithEvents TxtIslemNo As TextBox
    Friend WithEvents Label9 As Label

    ''' <summary>
    ''' Dim at class level declares Private fields, visible only inside this form; numeric fields
    ''' start at zero, Booleans at False and strings and objects at Nothing.
    ''' </summary>
    Dim fiyatturu As String
    ''' <summary>
    ''' sbtdepoadi is Public, so code outside the form can set or read it on the form instance.
    ''' </summary>
    Public sbtdepoadi As String
    Dim faturaprimary As String
    Dim indirimlitutar As Double
    Dim Yazilitutar As String
    Dim pcount As Integer
    Dim cons As Integer
    Dim psay As Decimal
    Dim uyari As Integer
    ''' <summary>
    ''' bin with ds and bind with dsd form two separate pairs; each stays Nothing until assigned, so
    ''' using one earlier raises a NullReferenceException.
    ''' </summary>
    Dim bin As BindingSource
    Dim ds As DataSet
    Dim bind As BindingSource
    Dim dsd As DataSet
    Dim kdvsiztutar As Double
    Dim kdvtutari As Double
    Dim anatutar As Double
    Dim fiyatbirimi As String
    ''' <summary>
    ''' These flags start False, so any behaviour gated on them stays off until something sets them.
    ''' </summary>
    Dim efaturamodulaktif As Boolean
    Dim efaturamukellefi As Boolean
    Dim earsivmodulaktif As Boolean
    Dim report1 As Report
    Dim SQLQuery As String
    Dim SQLQuery2 As String
    Dim SQLQuery3 As String
    Dim SQLQuery4 As String
    Dim SQLQuery5 As String
    Dim kdvstr As String
    ''' <summary>
    ''' cols is the only field here created by its own declaration, so it exists as soon as the form
    ''' is constructed.
    ''' </summary>
    Dim cols As New ListBox
    Dim uyarildimi As Boolean

End Class
