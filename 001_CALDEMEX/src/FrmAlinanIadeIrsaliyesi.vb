' Partial Windows Forms class declaring the form's WithEvents controls, including a print document
' and print dialog, plus per-instance numeric, text and flag fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAlinanIadeIrsaliyesi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Friend WithEvents TextBox77 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents TextBox78 As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared WithEvents so handlers for its printing events can be attached with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents TxtIslemNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label

    ''' <summary>
    ''' The only Public field; the Dim fields below are private to the class.
    ''' </summary>
    Public sbtdepoadi As String
    Dim indirimlitutar As Double
    Dim fiyatturu As String
    Dim pcount As Integer
    Dim cons As Integer
    ''' <summary>
    ''' Decimal, unlike the neighbouring Double fields, so arithmetic mixing them converts between
    ''' the two types.
    ''' </summary>
    Dim psay As Decimal
    Dim kdvsiztutar As Double
    Dim kdvtutari As Double
    Dim anatutar As Double
    Dim fiyatbirimi As String
    Dim hmiktar As Double
    Dim brfiyat As Double
    Dim kdvstr As String
    ''' <summary>
    ''' Starts False on each new form instance.
    ''' </summary>
    Dim uyarildimi As Boolean
End Class
