' Designer-generated partial of a Windows Forms form that declares its grid columns and input
' controls as WithEvents fields, along with form-level state fields shared by the rest of the
' class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmAlinanHizmetFaturasi
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles attach to these objects, and assigning a new
    ''' object to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Siparis_Tarihi As DataGridViewTextBoxColumn
    Friend WithEvents Odeme_Sekli As DataGridViewTextBoxColumn
    Friend WithEvents Depo_Kodu As DataGridViewTextBoxColumn
    Friend WithEvents Depo_Adi As DataGridViewTextBoxColumn
    Friend WithEvents Puan As DataGridViewTextBoxColumn
    Friend WithEvents Puan_Degeri As DataGridViewTextBoxColumn
    Friend WithEvents Primary As DataGridViewTextBoxColumn
    Friend WithEvents Alis_Fiyati1 As DataGridViewTextBoxColumn
    Friend WithEvents TxtIslemNo As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents GroupBox15 As GroupBox
    Friend WithEvents CBoxKasa As ComboBox
    Friend WithEvents Label82 As Label

    ''' <summary>
    ''' Dim at class level makes these Private instance fields, so their values persist between
    ''' event handler calls for the form's lifetime.
    ''' </summary>
    Dim faturaprimary As String
    Dim indirimlitutar As Double
    Dim Yazilitutar As String
    Dim pcount As Integer
    Dim cons As Integer
    Dim psay As Decimal
    Dim uyari As Integer
    Dim bin As BindingSource
    Dim ds As DataSet
    Dim bind As BindingSource
    Dim dsd As DataSet
    Dim kdvsiztutar As Double
    Dim kdvtutari As Double
    Dim anatutar As Double
    Dim fiyatbirimi As String
    Dim kdvstr As String
    Dim cols As ListBox
    Dim uyarildimi As Boolean

End Class
