Partial Class FrmSatisIrsaliyesi
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    Private bin As System.Windows.Forms.BindingSource = New System.Windows.Forms.BindingSource
    Private ds As System.Data.DataSet = New System.Data.DataSet
    Private bind As System.Windows.Forms.BindingSource = New System.Windows.Forms.BindingSource
    Private dsd As System.Data.DataSet = New System.Data.DataSet
    Private cols As System.Windows.Forms.ListBox = New System.Windows.Forms.ListBox


End Class
