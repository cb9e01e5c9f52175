' Declares the controls of a Windows Forms form as WithEvents fields, along with a few private
' numeric, string and flag fields and one public string field that hold state for the lifetime of
' each form instance.
Imports System.Data.SqlClient
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAlimIrsaliyesi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents TextBox52 As TextBox
    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls with Handles clauses, and Friend
    ''' lets code in the same assembly reach them directly.
    ''' </summary>
    Friend WithEvents Label49 As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents TextBox44 As TextBox
    Friend WithEvents TextBox43 As TextBox
    Friend WithEvents Label41 As Label
    ''' <summary>
    ''' The two print dialogs and PrintDocument1 are only declared here; nothing in this declaration
    ''' connects them to each other.
    ''' </summary>
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents TextBox41 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Txtcariadi As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TxtCarikod As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents DataGridView5 As DataGridView
    Friend WithEvents DataGridView3 As DataGridView
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents TextBox33 As TextBox
    Friend WithEvents DtFSTarih As DateTimePicker
    Friend WithEvents Label29 As Label
    Friend WithEvents DtDTarih As DateTimePicker
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox34 As TextBox
    Friend WithEvents txtirsaliyeno As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents SplitContainer3 As SplitContainer
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents Label38 As Label
    Friend WithEvents TextBox40 As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents TextBox39 As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents TextBox38 As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents TextBox37 As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents TextBox36 As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents TextBox35 As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents ımageList1 As ImageList
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents DataGridView7 As DataGridView
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents DataGridView6 As DataGridView
    Friend WithEvents ComboBox6 As ComboBox
    Friend WithEvents Label62 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents DataGridKalemler As DataGridView
    Friend WithEvents Panel3 As Panel
    ''' <summary>
    ''' Grid columns are declared as named fields, so code can refer to a column by field instead of
    ''' by index or header text.
    ''' </summary>
    Friend WithEvents Teslimat_No As DataGridViewTextBoxColumn
    Friend WithEvents Cikis_Izleme_No As DataGridViewTextBoxColumn
    Friend WithEvents Siparis_Fis_No As DataGridViewTextBoxColumn
    Friend WithEvents Siparis_Tarihi As DataGridViewTextBoxColumn
    Friend WithEvents Odeme_Sekli As DataGridViewTextBoxColumn
    Friend WithEvents Depo_Kodu As DataGridViewTextBoxColumn
    Friend WithEvents Depo_Adi As DataGridViewTextBoxColumn
    Friend WithEvents Puan As DataGridViewTextBoxColumn
    Friend WithEvents Puan_Degeri As DataGridViewTextBoxColumn
    Friend WithEvents Primary As DataGridViewTextBoxColumn
    Friend WithEvents TxtIslemNo As TextBox
    Friend WithEvents Label9 As Label

    ''' <summary>
    ''' Public, so any code holding a reference to the form can read or set it, unlike the Dim
    ''' fields below, which are private to the class.
    ''' </summary>
    Public sbtdepoadi As String
    ''' <summary>
    ''' Class-level Dim declares private fields that start at 0, Nothing or False and keep their
    ''' values between event calls until the form instance is discarded.
    ''' </summary>
    Dim indirimlitutar As Double

    Dim fiyatturu As String
    Dim pcount As Integer
    Dim cons As Integer
    ''' <summary>
    ''' Decimal stores base-10 values exactly, while the Double fields around it use binary floating
    ''' point, where 0.1 + 0.2 is not exactly 0.3.
    ''' </summary>
    Dim psay As Decimal
    Dim kdvsiztutar As Double
    Dim kdvtutari As Double

    Dim anatutar As Double
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string, until something assigns them.
    ''' </summary>
    Dim fiyatbirimi As String
    Dim hmiktar As Double
    Dim brfiyat As Double

    Dim kdvstr As String
    ''' <summary>
    ''' Starts as False for each new form instance.
    ''' </summary>
    Dim uyarildimi As Boolean

End Class
