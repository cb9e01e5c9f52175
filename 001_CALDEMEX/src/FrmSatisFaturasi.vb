' Declares part of a Windows Forms form: a grid, its column objects and a binding navigator with
' one button, all as WithEvents fields. It also declares class-level fields that any member of the
' partial class can share, including query strings, amounts, flags and a FastReport report. Every
' field starts as Nothing, zero or False until some member assigns it.
Imports System.Data.SqlClient
Imports System.Numerics
Imports CALDEMEX.ResponseModel
Imports System.Web.Script.Serialization
Imports System.Drawing.Printing
Imports FastReport
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSatisFaturasi
    Inherits System.Windows.Forms.Form

    'Windows Form Designer tarafından gerekli
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these objects through Handles clauses, and Friend exposes
    ''' them to the whole assembly. A column object appears only after it is added to a grid's
    ''' Columns collection.
    ''' </summary>
    Friend WithEvents SipIslemNo As DataGridViewTextBoxColumn
    Friend WithEvents BindingNavigator5 As BindingNavigator
    Friend WithEvents ToolStripLabel4 As ToolStripLabel
    Friend WithEvents TBtnSiparisEkle As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    ''' <summary>
    ''' A combo box column shows a drop-down, and a cell value missing from its item list raises the
    ''' grid's DataError event when the cell is displayed.
    ''' </summary>
    Friend WithEvents Tur As DataGridViewComboBoxColumn
    Friend WithEvents Takip As DataGridViewTextBoxColumn
    Friend WithEvents Birim_Puan As DataGridViewTextBoxColumn
    Friend WithEvents Birim_Deger As DataGridViewTextBoxColumn
    Friend WithEvents Barkod_Kodu As DataGridViewTextBoxColumn
    Friend WithEvents Stok_Kodu As DataGridViewTextBoxColumn
    Friend WithEvents Stok_Adi As DataGridViewTextBoxColumn
    Friend WithEvents Aciklama As DataGridViewTextBoxColumn
    Friend WithEvents Miktar As DataGridViewTextBoxColumn
    Friend WithEvents UreticiKodu As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod1 As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod2 As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod3 As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod4 As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod5 As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod6 As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod7 As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod8 As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod9 As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod10 As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod11 As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod12 As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod13 As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod14 As DataGridViewTextBoxColumn
    Friend WithEvents OzelKod15 As DataGridViewTextBoxColumn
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
    Friend WithEvents NetTutar As DataGridViewTextBoxColumn
    Friend WithEvents Doviz_Tutari As DataGridViewTextBoxColumn
    Friend WithEvents Kdv_Tutari As DataGridViewTextBoxColumn
    Friend WithEvents Vergi_Tutari As DataGridViewTextBoxColumn
    Friend WithEvents Siparis_Fis_No As DataGridViewTextBoxColumn
    Friend WithEvents Siparis_Tarihi As DataGridViewTextBoxColumn
    Friend WithEvents Puan As DataGridViewTextBoxColumn
    Friend WithEvents Puan_Degeri As DataGridViewTextBoxColumn
    Friend WithEvents Primary As DataGridViewTextBoxColumn
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form.
    ''' </summary>
    Dim servis_no As String
    Dim teklif_no As String
    ''' <summary>
    ''' Both names are Public String fields, visible to any code holding a reference to the form.
    ''' </summary>
    Public iskonto_orani, sbtdepoadi As String
    Dim uyari As Integer
    Dim indirimlitutar As Double
    Dim Yazilitutar As String
    Dim report1 As Report
    Dim pcount, cons As Integer
    ''' <summary>
    ''' Decimal converts to Double implicitly, but assigning a Double back into psay needs an
    ''' explicit conversion under Option Strict.
    ''' </summary>
    Dim psay As Decimal
    ''' <summary>
    ''' These query strings remain Nothing until assigned.
    ''' </summary>
    Dim SQLQuery As String
    Dim SQLQuery2 As String
    Dim SQLQuery3 As String
    Dim SQLQuery4 As String
    Dim SQLQuery5 As String
    Dim index As Integer
    ''' <summary>
    ''' Double amounts use binary floating point, so 0.1 + 0.2 does not equal 0.3 exactly, and
    ''' values should be rounded before comparing.
    ''' </summary>
    Dim kdvsiztutar As Double
    Dim kdvtutari As Double
    Dim hmiktar As Double
    Dim brfiyat As Double
    Dim anatutar As Double
    Dim fiyatturu As String
    Dim fiyatbirimi As String
    Dim efaturamodulaktif As Boolean
    Dim efaturamukellefi As Boolean
    Dim earsivmodulaktif As Boolean
    ''' <summary>
    ''' The field remains Nothing until a response is stored in it.
    ''' </summary>
    Dim sendNESInvoiceResponse As GeneralResponse(Of Boolean)
    Dim seri, gidenfatno As String
    Dim kdvstr As String
    Dim uyarildimi As Boolean

End Class
