' Declares part of a Windows Forms form class: its designer-managed controls, declared WithEvents,
' and form-level text, numeric, binding, report and query fields that keep their values for the
' lifetime of each form instance.
Imports System.Data.SqlClient
Imports FastReport
Imports RestSharp
Imports System.Net.Mail
Imports System.Math
Imports System.Data.OleDb
Imports System.Xml.Serialization
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVerilenIadeFaturasi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these controls' events; the Private
    ''' ones are reachable only inside the class, while the Friend ones are visible across the
    ''' assembly.
    ''' </summary>
    Private WithEvents txtomkodu As TextBox
    Private WithEvents txtvergitutari As TextBox
    Private WithEvents Label23 As Label
    Private WithEvents txtyuzde As TextBox
    Private WithEvents Label31 As Label
    Private WithEvents txtozelmatrah As TextBox
    Private WithEvents Label33 As Label
    Private WithEvents BtnOzelMatrah As Button
    Friend WithEvents Label34 As Label
    Friend WithEvents txtETTN As TextBox
    Friend WithEvents Lblettn As Label
    Friend WithEvents ContextMenuNumara As ContextMenuStrip
    Friend WithEvents NumaraVerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DtIrsaliyeTarihi As DateTimePicker
    Friend WithEvents Label27 As Label
    Friend WithEvents DataGridView4 As DataGridView

    Private fiyatturu As String
    ''' <summary>
    ''' These are Public, so other code can set them on a form instance, for example before showing
    ''' it.
    ''' </summary>
    Public iskonto_orani As String
    Public sbtdepoadi As String
    Dim faturaprimary As String

    Dim indirimlitutar As Double 'indirim sonrasi azalan tutar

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

    ''' <summary>
    ''' One Dim declares all three as Double, so each starts at 0.
    ''' </summary>
    Dim hmiktar, brfiyat, anatutar As Double
    Dim fiyatbirimi As String


    Private efaturamodulaktif As Boolean
    Private efaturamukellefi As Boolean
    Dim sessionid As String
    Private uuid As String

    Dim gidenfatno As String
    Dim seri As String
    Private earsivmodulaktif As Boolean

    Dim report1 As Report
    Dim SQLQuery As String
    Dim SQLQuery2 As String
    Dim SQLQuery3 As String
    Dim SQLQuery4 As String
    Dim SQLQuery5 As String
    Dim kdvstr As String
    ''' <summary>
    ''' This is created with New when the form is constructed, so it is never Nothing, unlike the
    ''' other object fields here, which stay Nothing until assigned.
    ''' </summary>
    Dim cols As New ListBox
    Dim uyarildimi As Boolean
End Class
