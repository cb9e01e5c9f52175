' Declares the controls and working fields of a Windows Forms form. Declared controls include text
' boxes, buttons, a date picker, a split container and three grids with their columns: one grid of
' lines (stock, quantity, unit, prices, tax, currency, order and points columns), one of Irsaliye
' entries and one of serial/lot entries. Each grid has a BindingNavigator toolbar nearby. The
' control fields are Friend WithEvents, so Handles clauses on them bind when an instance is
' assigned. The plain fields below hold per-form numeric and text state that stays alive between
' event handler calls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmAlimFaturasi
    Inherits System.Windows.Forms.Form

    'Component designer tarafından gerekli.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from other code in the same assembly. WithEvents means
    ''' that assigning a new object to the field moves every Handles-bound handler to that object.
    ''' </summary>
    Friend WithEvents txtyuzde As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents txtozelmatrah As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents BtnOzelMatrah As Button
    Friend WithEvents Label34 As Label
    Friend WithEvents SplitContainer3 As SplitContainer
    ''' <summary>
    ''' The three DataGridViewTextBoxColumn fields Irsaliye_No, Irsaliye_Tarihi and Irs_IslemNo that
    ''' follow are typed for this grid's columns.
    ''' </summary>
    Friend WithEvents DataGridIrsaliyeler As DataGridView
    Friend WithEvents BindingNavigator2 As BindingNavigator
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents TsBtnIrsaliyeEkle As ToolStripButton
    Friend WithEvents CheckAlisFiyatGuncelle As CheckBox
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents TextBox31 As TextBox
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents Button11 As Button
    Friend WithEvents TextBox28 As TextBox
    Friend WithEvents TextBox27 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents DtIrsaliyeTarihi As DateTimePicker
    Friend WithEvents Label9 As Label
    Friend WithEvents Irsaliye_No As DataGridViewTextBoxColumn
    Friend WithEvents Irsaliye_Tarihi As DataGridViewTextBoxColumn
    Friend WithEvents Irs_IslemNo As DataGridViewTextBoxColumn
    Friend WithEvents txtETTN As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents MenuItemStokKartiDuzenle As ToolStripMenuItem
    Friend WithEvents TabSeriLot As TabPage
    ''' <summary>
    ''' The SL_ prefixed text box columns that follow, eleven of them, are typed for this serial/lot
    ''' grid.
    ''' </summary>
    Friend WithEvents DataGridSeriLotListesi As DataGridView
    Friend WithEvents SL_Tur As DataGridViewTextBoxColumn
    Friend WithEvents SL_No As DataGridViewTextBoxColumn
    Friend WithEvents SL_Stok_Kodu As DataGridViewTextBoxColumn
    Friend WithEvents SL_Stok_Adi As DataGridViewTextBoxColumn
    Friend WithEvents SL_Cari_Kodu As DataGridViewTextBoxColumn
    Friend WithEvents SL_Cari_Adi As DataGridViewTextBoxColumn
    Friend WithEvents SL_Birim As DataGridViewTextBoxColumn
    Friend WithEvents SL_Miktar As DataGridViewTextBoxColumn
    Friend WithEvents SL_Aciklama As DataGridViewTextBoxColumn
    Friend WithEvents SL_Not As DataGridViewTextBoxColumn
    Friend WithEvents SL_IslemNo As DataGridViewTextBoxColumn
    Friend WithEvents BindingNavigator3 As BindingNavigator
    Friend WithEvents LblSeriLot As ToolStripLabel
    Friend WithEvents BtnSeriLotEkle As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents TSTxtNo As ToolStripTextBox
    Friend WithEvents ToolStripButton1 As ToolStripButton
    ''' <summary>
    ''' The columns from Tur to Primary are typed for this grid. Only Tur, Birim and Kdv_D_H are
    ''' combo box columns; every other one is a text box column.
    ''' </summary>
    Friend WithEvents DataGridView4 As DataGridView
    Friend WithEvents Tur As DataGridViewComboBoxColumn
    Friend WithEvents Takip As DataGridViewTextBoxColumn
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
    Friend WithEvents Sf1 As DataGridViewTextBoxColumn
    Friend WithEvents Sf2 As DataGridViewTextBoxColumn
    Friend WithEvents Sf3 As DataGridViewTextBoxColumn
    Friend WithEvents Sf4 As DataGridViewTextBoxColumn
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
    Friend WithEvents Siparis_Fis_No As DataGridViewTextBoxColumn
    Friend WithEvents Siparis_Tarihi As DataGridViewTextBoxColumn
    Friend WithEvents Puan As DataGridViewTextBoxColumn
    Friend WithEvents Puan_Degeri As DataGridViewTextBoxColumn
    Friend WithEvents Primary As DataGridViewTextBoxColumn

    ''' <summary>
    ''' This is the only Public non-control field here. Every field below declared with Dim is
    ''' Private to the class.
    ''' </summary>
    Public sbtdepoadi As String
    ''' <summary>
    ''' Class-level Double fields start at 0 and keep their value until code resets them. A new
    ''' calculation that does not clear them first starts from the previous result.
    ''' </summary>
    Dim indirimlitutar As Double

    Dim fiyatturu As String

    Dim pcount As Integer
    Dim cons As Integer
    ''' <summary>
    ''' psay is Decimal, while the amount fields are Double. Decimal widens to Double implicitly.
    ''' Double to Decimal is narrowing, so it needs an explicit conversion under Option Strict On.
    ''' </summary>
    Dim psay As Decimal
    Dim uyari As Integer

    ''' <summary>
    ''' These Double fields use binary floating point. A value such as 0.1 is not stored exactly, so
    ''' sums may need rounding before they are displayed or compared.
    ''' </summary>
    Dim kdvsiztutar As Double
    Dim kdvtutari As Double
    Dim hmiktar As Double
    Dim brfiyat As Double
    Dim anatutar As Double
    ''' <summary>
    ''' String fields start as Nothing, not an empty string, until they are assigned.
    ''' </summary>
    Dim fiyatbirimi As String
    Dim kdvstr As String
    ''' <summary>
    ''' This field starts as False for each new form instance.
    ''' </summary>
    Dim uyarildimi As Boolean
End Class
