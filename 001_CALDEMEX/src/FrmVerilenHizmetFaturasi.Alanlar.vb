' Declares the form's shared data-binding fields and a constructor that builds its designer-made
' controls.
Imports System.Data.OleDb
Imports FastReport
Imports RestSharp
Imports ExcelDataReader
Imports System.Security.Cryptography
Partial Public Class FrmVerilenHizmetFaturasi
    ''' <summary>
    ''' Starts as an empty string rather than Nothing.
    ''' </summary>
    Private faturaprimary As String = ""
    Dim bin As New BindingSource
    Dim ds As New DataSet

    Dim bind As New BindingSource
    Dim dsd As New DataSet()
    Dim cols As New ListBox

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
