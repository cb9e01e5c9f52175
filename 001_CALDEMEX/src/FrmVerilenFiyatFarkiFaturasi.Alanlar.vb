' Declares the form's fields, its constructor and its Dispose override, which frees the component
' container before the base form cleans up.
Imports System.Data.SqlClient
Imports FastReport
Imports FastReport.Data
Imports FastReport.Barcode
Imports FastReport.Export.Pdf
Imports FastReport.Utils

Partial Public Class FrmVerilenFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Private faturaprimary As String = ""
    Private bin As New BindingSource
    Private ds As DataSet = New DataSet
    Private bind As New BindingSource
    Private dsd As DataSet = New DataSet
    Dim cols As New ListBox

    ''' <summary>
    ''' InitializeComponent must run here so the form's controls exist before any other member uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In the Finally block, the base form is disposed even if freeing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
