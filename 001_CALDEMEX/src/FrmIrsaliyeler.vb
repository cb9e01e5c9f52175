' Declares the controls and per-window state of a Windows Forms window built around a tab control,
' a split container, a data grid with eight text columns, a context menu with separated items,
' buttons, text boxes, a combo box and a file dialog. The constructor builds the controls first,
' so the WithEvents fields hold real controls only after it runs. Two BindingSources and a set of
' private strings, flags and dates hold working state for the instance. Three public fields can be
' set from outside the class and start with fixed defaults.
Imports System.ComponentModel
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmIrsaliyeler
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' The container is released only on an explicit Dispose (disposing is True) and only
            ' when it was created; otherwise just the base form is cleaned up.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events; each field stays Nothing
    ''' until the constructor creates its control.
    ''' </summary>
    Friend WithEvents TabSatisIrsaliyeleri As TabPage
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents TabKaydedilecekler As TabPage
    Friend WithEvents DataGridKaydedilecekler As DataGridView
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents EkleMenuItem As ToolStripMenuItem
    Friend WithEvents EkleSeparator As ToolStripSeparator
    Friend WithEvents InceleMenuItem As ToolStripMenuItem
    Friend WithEvents InceleSeparator As ToolStripSeparator
    Friend WithEvents DetaylarıGetirMenuItem As ToolStripMenuItem
    Friend WithEvents DetaylariGetirSeparator As ToolStripSeparator
    Friend WithEvents DurumGuncelleSeparator As ToolStripSeparator
    Friend WithEvents IrsaliyeNoAlMenuItem As ToolStripMenuItem
    Friend WithEvents IrsaliyeNoAlSeparator As ToolStripSeparator
    Friend WithEvents IrsaliyeIndirMenuItem As ToolStripMenuItem
    Friend WithEvents IrsaliyeKopyalaMenuItem As ToolStripMenuItem
    Friend WithEvents FaturalandırMenuItem As ToolStripMenuItem
    Friend WithEvents SatısFaturasıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Tip As DataGridViewTextBoxColumn
    Friend WithEvents Fat_no As DataGridViewTextBoxColumn
    Friend WithEvents uuid As DataGridViewTextBoxColumn
    Friend WithEvents Tarih As DataGridViewTextBoxColumn
    Friend WithEvents Zaman As DataGridViewTextBoxColumn
    Friend WithEvents Irsaliye_Notu As DataGridViewTextBoxColumn
    Friend WithEvents Gonderen As DataGridViewTextBoxColumn
    Friend WithEvents GonVKN As DataGridViewTextBoxColumn
    Friend WithEvents DurumGuncelleMenuItem As ToolStripMenuItem
    Friend WithEvents IrsaliyeIndirSeparator As ToolStripSeparator
    Friend WithEvents IrsaliyeKopyalaSeparator As ToolStripSeparator
    Friend WithEvents BtnAc As Button
    Friend WithEvents Btnshowdialog As Button
    Friend WithEvents TxtIrsaliyeUUid As TextBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents MatbuIrsaliyeOluşturMenuItem As ToolStripMenuItem
    Friend WithEvents MatbuirsaliyeolusturSeparator As ToolStripSeparator
    Friend WithEvents CBoxKayitSayisi As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents BtnYinele As Button
    Friend WithEvents Label21 As Label
    Friend WithEvents txtfiltre As TextBox

    ''' <summary>
    ''' Both BindingSources are created with the form instance, so they exist before the constructor
    ''' body runs.
    ''' </summary>
    Dim binirs As New BindingSource
    Dim binirsal As New BindingSource

    Dim eirsaliyemodulaktif As Boolean
    Dim prbirimi As String
    Dim FatTip As String
    Dim adres, il, ilce, ulke, vergidairesi, telefon, fax, eposta As String
    Dim irsaliyeno As String
    Dim sonuc As Integer
    Dim carikod As String
    Dim irsaliyekismi As Boolean
    Dim kalemeklendi As Boolean
    Dim irsaliyetarih As DateTime
    ''' <summary>
    ''' deger is the only private counter given an explicit start value of 0.
    ''' </summary>
    Dim deger As Integer = 0
    Dim senaryo As String
    Dim ftno As String
    Dim fttarih As DateTime
    Dim ftzaman As String
    Dim IrsTip As String
    Dim IrsNot As String
    Dim GonderenVKN As String
    Dim GonderenIslAdi As String

    ''' <summary>
    ''' These defaults mean a caller that sets nothing reads False and empty strings rather than
    ''' Nothing.
    ''' </summary>
    Public faturayabagliirsaliyeler As Boolean = False
    Public gond_carikod As String = ""
    Public Yonlendir As String = ""

    Dim seri, kod1, ayrac, kod2 As String


    Dim efaturamodulaktif As Boolean
    Dim yetki_sonuc As Boolean
    Dim yetki_efatura As Boolean

    ''' <summary>
    ''' InitializeComponent must run first, because every control field is Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
