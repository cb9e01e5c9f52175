' Holds the FrmSatisFaturasi form's shared fields (a DataTable, two DataSets, two BindingSources
' and two strings that start empty), the constructor that builds the designer controls, and the
' cleanup of the designer component container.
Imports FastReport
Imports System.Web
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports RestSharp
Imports System.Web.Script.Serialization

Partial Public Class FrmSatisFaturasi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim dt As New DataTable
    Dim faturaprimary As String = ""
    Private bin As New BindingSource()
    Dim ds As New DataSet()
    Private bind As New BindingSource()
    Dim dsd As New DataSet()
    Dim durumkodu As String = ""

    ''' <summary>
    ''' InitializeComponent must run first because it creates the form's controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form disposal run even if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
