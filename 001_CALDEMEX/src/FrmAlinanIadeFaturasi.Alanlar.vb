' Holds the form's constructor, its disposal of the designer component list, and form-level data
' fields (tables, datasets, binding sources and a list box) shared across this partial class.
Imports FastReport
Imports FastReport.Data
Partial Public Class FrmAlinanIadeFaturasi
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are disposed only on an explicit Dispose call, not during
            ' finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form still cleans up even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    Dim dt As DataTable = New DataTable
    Dim faturaprimary As String = ""
    Dim bin As New BindingSource
    Dim ds As New DataSet
    Dim bind As New BindingSource
    Dim dsd As New DataSet
    Dim cols As New ListBox
End Class
