' Declares the form's fields, its constructor and its disposal; the constructor builds the
' designer controls before any other code runs.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports FastReport
Imports FastReport.Utils
Imports System.Management
Imports Ionic.Zip
Imports Tulpep.NotificationWindow


Partial Public Class FrmAlinanFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    Private faturaprimary As String = ""
    ''' <summary>
    ''' Two BindingSource and DataSet pairs, each created empty along with the form, so they are
    ''' never Nothing.
    ''' </summary>
    Dim bin As BindingSource = New BindingSource()
    Dim ds As DataSet = New DataSet()
    Dim bind As BindingSource = New BindingSource()
    Dim dsd As DataSet = New DataSet()
    Dim cols As ListBox = New ListBox()

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Form is disposed even if disposing the component container
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
