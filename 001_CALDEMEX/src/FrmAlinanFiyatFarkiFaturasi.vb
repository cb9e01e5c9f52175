' Declares part of a Windows Forms form: the controls it owns, the data grid columns it shows, and
' working fields for its other parts. The controls and columns are Friend WithEvents fields, so
' other code in the assembly can reach them and attach handlers with Handles clauses. No events
' fire through them until they are created and assigned. The remaining fields are private working
' state shared by the class's methods across calls, starting from their type defaults.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAlinanFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields hold no instance until something assigns one, so touching a member earlier
    ''' throws NullReferenceException.
    ''' </summary>
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents LinkLblHepsinicikart As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLblHepsiniEkle As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLblCikart As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLblEkle As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Two list boxes, with the four link labels above, set up a pair of lists to move entries
    ''' between.
    ''' </summary>
    Friend WithEvents SecilenList As System.Windows.Forms.ListBox
    Friend WithEvents KaldirilanList As System.Windows.Forms.ListBox
    Friend WithEvents CboxPlasiyer As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Each grid column is its own field, so code can address it directly rather than by index,
    ''' which shifts if the column order changes.
    ''' </summary>
    Friend WithEvents Tur As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents NetTutar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Birim_Puan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Birim_Deger As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Barkod_Kodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stok_Kodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stok_Adi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Miktar As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Combo box columns limit each cell to the column's list of items.
    ''' </summary>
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
    Friend WithEvents Tutar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReasonCode As System.Windows.Forms.DataGridViewTextBoxColumn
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
    ''' Public, unlike the rest of this block, so other forms can read or write it.
    ''' </summary>
    Public sbtdepoadi As String
    ''' <summary>
    ''' A class-level Dim is Private. Numeric fields start at 0, strings at Nothing and Booleans at
    ''' False.
    ''' </summary>
    Dim indirimlitutar As Double
    Dim fiyatturu As String
    Dim pcount As Integer
    Dim cons As Integer
    ''' <summary>
    ''' Decimal, unlike the Double amount fields, so mixing the two needs an explicit conversion
    ''' under Option Strict. Double sums can carry binary rounding, such as 0.1 + 0.2 giving
    ''' 0.30000000000000004.
    ''' </summary>
    Dim psay As Decimal
    Dim uyari As Integer
    Dim kdvsiztutar As Double
    Dim kdvtutari As Double
    Dim anatutar As Double
    Dim fiyatbirimi As String
    Dim kdvstr As String
    ''' <summary>
    ''' Starts False and stays set between calls until code clears it.
    ''' </summary>
    Dim uyarildimi As Boolean

End Class
