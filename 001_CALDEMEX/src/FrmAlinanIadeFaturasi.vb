' Declares part of a Windows Forms form class: eight grid text-box columns, declared WithEvents so
' handlers in the class can use Handles clauses on them, plus class-level working fields that
' every method of the class shares.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAlinanIadeFaturasi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Doviz_Tutari As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kdv_Tutari As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vergi_Tutari As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Siparis_Fis_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Siparis_Tarihi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Puan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Puan_Degeri As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Primary As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form; string fields start as Nothing
    ''' until assigned.
    ''' </summary>
    Dim fiyatturu As String
    ''' <summary>
    ''' Public, unlike its neighbours, so code outside the form can set it.
    ''' </summary>
    Public sbtdepoadi As String
    Dim uyari As Integer
    Dim indirimlitutar As Double
    Dim Yazilitutar As String
    Dim pcount As Integer
    Dim cons As Integer
    Dim psay As Decimal

    ''' <summary>
    ''' Double fields start at zero, so reads before assignment yield 0.
    ''' </summary>
    Dim kdvsiztutar As Double
    Dim kdvtutari As Double
    Dim anatutar As Double
    Dim fiyatbirimi As String
    Dim hmiktar As Double
    Dim brfiyat As Double
    Dim gelenfatno As String

    Dim kdvstr As String
    ''' <summary>
    ''' Starts False for each new form instance.
    ''' </summary>
    Dim uyarildimi As Boolean

End Class
