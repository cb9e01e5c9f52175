' Declares part of a Windows Forms form class: the controls it holds as WithEvents fields, plus a
' few private form-level values and a report object. The controls include data grids, a tab
' control, text boxes and labels, two binding navigators with their tool-strip items, a context
' menu with several menu items, a list view with an image list, action buttons, and a picture box
' with buttons beside it.
Imports System.Data.SqlClient
Imports RestSharp
Imports System.Xml.XPath
Imports System.Xml.Serialization

Imports ExcelDataReader
Imports Ionic.Zip
Imports Tulpep.NotificationWindow
Imports bexsPaymentService
Imports FastReport
Imports SistemUser.Resources
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCariKart
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents DataGridView4 As DataGridView
    ''' <summary>
    ''' Each control is a WithEvents field, so any method in this class with a Handles clause naming
    ''' it is attached when the field is assigned and detached if the field is replaced.
    ''' </summary>
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TextBox14 As TextBox
    Friend WithEvents TextBox13 As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents OpenFileResim As OpenFileDialog
    ''' <summary>
    ''' A BindingNavigator only moves through records once its BindingSource property is set; its
    ''' position box and count label then show that source's current index and record count.
    ''' </summary>
    Friend WithEvents BindingNavigator1 As BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem As ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents BindingNavigatorAddNewItem As ToolStripButton
    Friend WithEvents BindingNavigatorDeleteItem As ToolStripButton
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents KopyalaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents MutabakatFormuHazırlaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox13 As GroupBox
    Friend WithEvents Button16 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Button14 As Button
    Friend WithEvents ListView1 As ListView
    ''' <summary>
    ''' Images in an ImageList are addressed by index or key, so reordering them changes the picture
    ''' shown by any item that refers to an image by index.
    ''' </summary>
    Friend WithEvents ımageList1 As ImageList
    Friend WithEvents DataGridView10 As DataGridView
    Friend WithEvents SplitContainer3 As SplitContainer
    Friend WithEvents BtnKapat As Button
    Friend WithEvents BtnDuzelt As Button
    Friend WithEvents BtnSil As Button
    Friend WithEvents BtnKaydet As Button
    Friend WithEvents BtnYeni As Button
    Friend WithEvents BindingNavigator2 As BindingNavigator
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripTextBox1 As ToolStripTextBox
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents ToolStripButton5 As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents SMSGönderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HesapEkstreToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CboxPlasiyer As ComboBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents BtnResimFarklıKaydet As Button
    Friend WithEvents BtnResimYapistir As Button
    Friend WithEvents BtnResimBuyut As Button
    Friend WithEvents SfBtnResimSil As Button
    Friend WithEvents SfBtnResimEkle As Button
    Friend WithEvents PicBoxResim As PictureBox

    ''' <summary>
    ''' Fields declared with Dim at class level are private to the form; the strings start as
    ''' Nothing and the integers as zero until assigned.
    ''' </summary>
    Dim kayit As String
    Dim mesaj As Integer

    Dim mesaj1 As Integer
    Dim uyari As Integer

    Dim efaturamodulaktif As String
    Dim sessionid As String

    Dim seri As String
    Dim kod1 As String
    Dim ayrac As String
    Dim kod2 As String

    ''' <summary>
    ''' Holds a FastReport report object, which stays Nothing until assigned, so any use must create
    ''' or check it first.
    ''' </summary>
    Private report1 As FastReport.Report

End Class
