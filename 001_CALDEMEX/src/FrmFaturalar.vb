' Holds the designer part of a Windows Forms form: disposal of its component container, a
' constructor that builds the layout, and form-level fields that keep binding sources, document
' values, SQL text and cell positions for the life of each form instance.
Imports System.Drawing.Printing
Imports FastReport
Imports Ionic.Zip
Imports RestSharp

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmFaturalar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form release its resources even if disposing the
        ' container throws.
        Try
            ' A False value means the call comes from finalization, where managed components are
            ' not touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim binalfat As New BindingSource
    Dim binsafat As New BindingSource
    Dim senaryo As String
    Dim ftno As String
    Dim fttarih As Date
    Dim ftzaman As String
    Dim FatTip As String
    Dim prbirimi As String
    Dim GonderenVKN As String
    Dim GonderenIslAdi As String
    Dim GonderenSahisAdi As String
    Dim GonderenSahisSoyadi As String
    Dim GonderenSahisMi As String
    Dim sonuc As Integer
    Dim carikod As String
    Dim adres As String
    Dim il As String
    Dim ilce As String
    Dim ulke As String
    Dim vergidairesi As String
    Dim telefon As String
    Dim fax As String
    Dim eposta As String
    Dim irsaliyeno As String
    Dim irsaliyekismi As Boolean
    Dim kalemeklendi As Boolean
    Dim irsaliyetarih As Date
    Dim deger As Integer = 0
    Dim earsiviptal As Boolean
    Dim ftdurum As String
    Dim ftdurumaciklamasi As String
    Dim ftdurumdetayliaciklamasi As String
    Dim cevapdurumkodu As String
    Dim cevapdurumaciklamasi As String
    Dim cevapdurumdetayliaciklamasi As String
    Dim cevap As String
    Dim ftcevap As String
    Dim ftcevaptarihi As String
    Dim ftcevapnotu As String
    Dim ftzarfkod As String
    Dim ftzarftarih As Date
    Dim index As Integer
    Dim seri As String
    ''' <summary>
    ''' In VB.NET a trailing As applies to every name in the list, so all three are String; the SQL
    ''' query and counter declarations follow the same rule.
    ''' </summary>
    Dim kod1, ayrac, kod2 As String
    Dim efaturamodulaktif As Boolean
    Dim iceaktarma As Boolean
    Dim SQLQuery, SQLQuery2, SQLQuery3, SQLQuery4, SQLQuery5 As String
    Dim report1 As FastReport.Report
    Dim pcount, cons As Integer
    Dim psay As Decimal
    Dim Yazilitutar As String

    Dim Gelenicealınmayanft As GelenFatura.GelenFaturalar
    ''' <summary>
    ''' These positions start at -1, a value no zero-based row or column index takes.
    ''' </summary>
    Dim cellColumnIndex As Integer = -1
    Dim cellRowIndex As Integer = -1
    Dim acellColumnIndex As Integer = -1
    Dim acellRowIndex As Integer = -1

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist before any other code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
