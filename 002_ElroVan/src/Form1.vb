' Declares the designer-maintained half of a Windows Forms window holding many labels, text boxes,
' combo boxes, check boxes and buttons, plus two data grids, a split container and a file-open
' dialog. The constructor hands all setup to InitializeComponent. Every control field is a
' reference that starts as Nothing, so it can only be used once something assigns it. Disposal
' releases the form's component container first and then always passes control to the base Form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor by default. Code that
    ''' needs the controls to exist must go after the InitializeComponent call, not before it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base Form is still disposed even if disposing the component
        ' container throws.
        Try
            ' Owned components are released only on an explicit Dispose, when disposing is True;
            ' on a finalizer pass they are skipped. The Nothing check covers a form whose
            ' container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same flag on lets Form run its own cleanup for the matching mode,
            ' managed or finalizer.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means that assigning a new control to any of these fields moves handlers declared
    ''' with Handles from the old control to the new one. Friend makes the fields reachable from
    ''' anywhere in the same assembly, not just this form.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtSirket_Kodu As System.Windows.Forms.TextBox
    Friend WithEvents TxtSirketAdi As System.Windows.Forms.TextBox
    Friend WithEvents cboxil As System.Windows.Forms.ComboBox
    Friend WithEvents cboxilce As System.Windows.Forms.ComboBox
    Friend WithEvents txtvergidairesi As System.Windows.Forms.TextBox
    Friend WithEvents txtvergidno As System.Windows.Forms.TextBox
    Friend WithEvents txttelefon As System.Windows.Forms.TextBox
    Friend WithEvents txtfax As System.Windows.Forms.TextBox
    Friend WithEvents txtadres As System.Windows.Forms.TextBox
    Friend WithEvents cboxdataadres As System.Windows.Forms.ComboBox
    Friend WithEvents txtcalismayili As System.Windows.Forms.TextBox
    Friend WithEvents BtnKapat As System.Windows.Forms.Button
    Friend WithEvents BtnDuzelt As System.Windows.Forms.Button
    Friend WithEvents BtnSil As System.Windows.Forms.Button
    Friend WithEvents BtnKaydet As System.Windows.Forms.Button
    Friend WithEvents BtnYeni As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents CheckCh_Irs_Degeri As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCh_Sip_Degeri As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtresim As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txteposta As System.Windows.Forms.TextBox
    Friend WithEvents txtwebsite As System.Windows.Forms.TextBox
    Friend WithEvents CheckTETTUyarisi As System.Windows.Forms.CheckBox
    Friend WithEvents CheckKSUyarisi As System.Windows.Forms.CheckBox
    Friend WithEvents Checkirskalem As System.Windows.Forms.CheckBox
    Friend WithEvents Checksipfiskalem As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCHMuayeneFisleri As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCHOtoServisFisleri As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSHOtoServisFisleri As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtYedekAdresi2 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtYedekAdresi1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckStokKoduBilgisiGonderilsin As System.Windows.Forms.CheckBox
    Friend WithEvents Checkstharfaturalar As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtEbelgeLimiti As System.Windows.Forms.TextBox
    Friend WithEvents BtnEarsivxlst As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtearsivxslt As System.Windows.Forms.TextBox
    Friend WithEvents BtnEfaturaxlst As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtefaturaxslt As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Being a single instance, any filter, title or file name set on this dialog stays in place
    ''' the next time it is shown.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtad As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtsoyad As System.Windows.Forms.TextBox
    Friend WithEvents chkcariyeirsaliyeler As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' A Private Boolean with no initializer, so it is False for each new Form1. Only code inside
    ''' Form1's partial class parts can change it.
    ''' </summary>
    Private uyarildimi As Boolean

End Class
