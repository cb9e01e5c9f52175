' Holds the form's shared state: data containers, binding sources, flags and two serial ports; the
' constructor only builds the designer controls, and Dispose releases the designer components
' before the base form.
Imports System.IO.Ports
Imports RestSharp
Imports System.Data.SqlClient
Imports System.Net.Mail

Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim dt As New DataTable
    Dim bin As New BindingSource
    Dim ds As New DataSet

    Dim bind As New BindingSource
    Dim dsd As New DataSet
    Public bekleyenfis As Boolean = False
    Dim kapatbutonu As Integer = 0

    Dim btn As New Button
    Dim satisfaturasiolusturuldumu As Boolean = False
    Dim veresiyemi As Boolean = False
    Dim yenikayit As Boolean = True
    ''' <summary>
    ''' Both ports come from field initializers, so PortOlustur runs on every construction of the
    ''' form, before InitializeComponent.
    ''' </summary>
    Dim teraziport As SerialPort = PortOlustur(portadi, baudrate)
    Dim lcdport As SerialPort = PortOlustur(lcdportadi, lcdbaudrate)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this is in Finally, the base form is disposed even if disposing the
            ' component list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
