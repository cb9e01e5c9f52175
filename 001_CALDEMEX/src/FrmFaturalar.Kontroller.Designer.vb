Partial Class FrmFaturalar
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button15 As Button
    Friend WithEvents Button14 As Button
    Friend WithEvents ListView1 As ListView
    Friend WithEvents ımageList1 As ImageList
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PrintDocument1 As Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents MenuItemIceAktar As ToolStripMenuItem
    Friend WithEvents separa8 As ToolStripSeparator
    Friend WithEvents DataGridGelenFaturalar As DataGridView
    Friend WithEvents Tip As DataGridViewTextBoxColumn
    Friend WithEvents Tarih As DataGridViewTextBoxColumn
    Friend WithEvents Fat_no As DataGridViewTextBoxColumn
    Friend WithEvents Gonderen As DataGridViewTextBoxColumn
    Friend WithEvents Tutar As DataGridViewTextBoxColumn
    Friend WithEvents ParaBirimi As DataGridViewTextBoxColumn
    Friend WithEvents GonVKN As DataGridViewTextBoxColumn
    Friend WithEvents SahisIsletme As DataGridViewTextBoxColumn
    Friend WithEvents uuid As DataGridViewTextBoxColumn
    Friend WithEvents Zaman As DataGridViewTextBoxColumn
    Friend WithEvents SilMenuItem As ToolStripMenuItem
    Friend WithEvents separa9 As ToolStripSeparator
End Class
