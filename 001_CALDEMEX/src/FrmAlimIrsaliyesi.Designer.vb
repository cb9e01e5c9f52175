Partial Class FrmAlimIrsaliyesi
    Inherits System.Windows.Forms.Form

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
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private bin As BindingSource = New BindingSource
    Private ds As DataSet = New DataSet
    Private bind As BindingSource = New BindingSource
    Private dsd As DataSet = New DataSet
    Private cols As System.Windows.Forms.ListBox = New ListBox

End Class
