' Shared data fields plus the constructor and disposal logic for this partial form, whose controls
' InitializeComponent builds.
Imports Ionic.Zip
Imports ExcelDataReader
Imports System.Net.Mail
Imports System.Net.Mime

Partial Public Class FrmAlimFaturasi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim dt As New DataTable
    Dim faturaprimary As String = ""
    Dim bin As New BindingSource
    Dim ds As New DataSet
    Dim bind As New BindingSource
    Dim dsd As New DataSet

    Dim cols As New ListBox

    ''' <summary>
    ''' InitializeComponent must run first so that the designer's controls exist before any other
    ''' code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, base disposal runs even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
