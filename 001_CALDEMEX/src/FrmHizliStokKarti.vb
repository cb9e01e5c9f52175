' Declares the controls and form-level state of a stock-card form whose controls cover pictures, a
' stock grid, combo boxes, a printer list and label-printing buttons. The constructor builds the
' controls, and Dispose releases the component container before the base form cleans up.
Imports FastReport
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmHizliStokKarti
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method of this class attach to these controls' events through a Handles
    ''' clause.
    ''' </summary>
    Friend WithEvents BtnResimFarklıKaydet As Button
    Friend WithEvents BtnResimYapistir As Button
    Friend WithEvents BtnResimBuyut As Button
    Friend WithEvents SfBtnResimSil As Button
    Friend WithEvents SfBtnResimEkle As Button
    Friend WithEvents PicBoxResim As PictureBox
    Friend WithEvents DataGridStoklar As DataGridView
    Friend WithEvents CboxMuafiyetSebebi As ComboBox
    Friend WithEvents Label22 As Label
    Friend WithEvents CBoxOkcKisim As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CheckedListBox1 As CheckedListBox
    Friend WithEvents CBoxPrinter As ComboBox
    Friend WithEvents BtnRafOnizleme As Button
    Friend WithEvents PanelDovizliRafEtiketi As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BtnRafEtiketiYazdir As Button
    Friend WithEvents BtnUrunEtiketiYazdir As Button

    ''' <summary>
    ''' Each table here is created once per form instance and shared by all of its methods.
    ''' </summary>
    Dim dt As New DataTable

    Dim primary_Key As Integer
    Dim dduzeltprimary As Integer
    Dim eski_stok_Kodu As String
    Dim report1 As Report
    Dim pcount As Integer
    Dim cons As Integer
    Dim psay As Decimal

    Dim SQLQuery As String
    Dim SQLQuery2 As String
    Dim SQLQuery3 As String
    Dim SQLQuery4 As String
    Dim SQLQuery5 As String
    Dim EAN13 As String
    Dim EAN8 As String
    Dim seri As String
    Dim kod1 As String
    Dim ayrac As String
    Dim kod2 As String
    Public stokkodu As String
    Dim gruplar As New DataTable
    Dim kisimlar As New DataTable
    Dim arama As String = ""
    Dim resim1kontrol As Integer = 0
    Dim resimindex As Integer
    Dim sure As Integer
    Dim stoklar As New DataTable
    Dim m As Integer = -1

    ''' <summary>
    ''' InitializeComponent must run first; until it does, the WithEvents control fields are
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' Managed components are released only on an explicit Dispose, not from a finalizer,
            ' and only when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
