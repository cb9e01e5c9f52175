' Holds the form's shared state (a string field starting empty and two BindingSource/DataSet
' pairs) and builds its controls in the constructor. On disposal it frees the component container,
' with the base cleanup in Finally so it runs even if that throws.
Partial Public Class FrmVerilenVadeFarkiFaturasi
    Inherits System.Windows.Forms.Form

    Private faturaprimary As String = ""
    Private bin As New BindingSource()
    Private ds As New DataSet()
    Private bind As New BindingSource()
    Private dsd As New DataSet()

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form, bileşen listesini temizlemek için geçersiz kılınarak dispose işlemini yapar.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
