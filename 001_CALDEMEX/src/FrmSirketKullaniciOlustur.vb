' Declares a Windows Forms window with one panel of company inputs (name, code, address, province
' and district combo boxes, tax details, contact fields, backup addresses, option check boxes) and
' one panel of user inputs (user name, password, full name, e-mail, description). Each panel has
' its own save button, and a close button sits alongside. The constructor builds the controls, and
' Dispose releases the designer's component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmSirketKullaniciOlustur
    Inherits System.Windows.Forms.Form

    'Form, bir Windows Biçimlendiricisi kullanılarak oluşturuldu

    'Bileşen Designer'ı gerektirir
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are Friend WithEvents so handlers can attach through Handles clauses and other code
    ''' in the assembly can read their values.
    ''' </summary>
    Friend WithEvents Label18 As Label
    Friend WithEvents TxtYedekAdresi2 As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TxtYedekAdresi1 As TextBox
    Friend WithEvents Checkirskalem As CheckBox
    Friend WithEvents Checksipfiskalem As CheckBox
    Friend WithEvents CheckTETTUyarisi As CheckBox
    Friend WithEvents CheckKSUyarisi As CheckBox
    Friend WithEvents CheckCh_Irs_Degeri As CheckBox
    Friend WithEvents CheckCh_Sip_Degeri As CheckBox
    Friend WithEvents txtvergidno As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtcalismayili As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtfax As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txttelefon As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtvergidairesi As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cboxilce As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents cboxdataadres As ComboBox
    Friend WithEvents txteposta As TextBox
    Friend WithEvents txtwebsite As TextBox
    Friend WithEvents txtresim As TextBox
    Friend WithEvents TxtSirketKodu As TextBox
    Friend WithEvents cboxil As ComboBox
    Friend WithEvents TxtSirketAdi As TextBox
    Friend WithEvents txtadres As TextBox
    Friend WithEvents BtnSirketKaydet As Button
    ''' <summary>
    ''' PanelSirket holds the company inputs saved by BtnSirketKaydet, and PanelKullanici holds the
    ''' user inputs saved by BtnKullaniciKaydet.
    ''' </summary>
    Friend WithEvents PanelSirket As Panel
    Friend WithEvents PanelKullanici As Panel
    Friend WithEvents BtnKullaniciKaydet As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents txtsifre As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents txtkullaniciadi As TextBox
    Friend WithEvents txtkullaniciaciklama As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents txtadsoyad As TextBox
    Friend WithEvents txtkullanicieposta As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents BtnKapat As Button
    Friend WithEvents CheckStokKoduBilgisiGonderilsin As CheckBox

    ''' <summary>
    ''' Created by a field initializer, so each form instance gets its own Class1 before the
    ''' constructor body runs.
    ''' </summary>
    Dim sifre As New Class1
    Private label As Label

    ''' <summary>
    ''' InitializeComponent must run first, because until it does every WithEvents control field is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures MyBase.Dispose runs even if disposing the container throws.
        Try
            ' Managed components are released only on explicit disposal, and the container may be
            ' Nothing when no component was registered.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
