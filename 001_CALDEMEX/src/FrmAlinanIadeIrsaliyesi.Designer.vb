Partial Class FrmAlinanIadeIrsaliyesi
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

    Private bin As New System.Windows.Forms.BindingSource
    Private ds As New System.Data.DataSet
    Private bind As New System.Windows.Forms.BindingSource
    Private dsd As New System.Data.DataSet
    Private cols As New ListBox
End Class
