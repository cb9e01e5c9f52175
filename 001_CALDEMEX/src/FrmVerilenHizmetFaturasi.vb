' Declares the form's event-bound controls and the class-level state fields its members share; no
' logic runs here.
Imports FastReport
Imports InposExt
Imports RestSharp
Imports System.Data.SqlClient
Imports System.Management
Imports System.Threading
Imports System.Web.Script.Serialization
Imports Tulpep
Imports Tulpep.NotificationWindow

Partial Public Class FrmVerilenHizmetFaturasi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents CBoxKasa As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these controls' events.
    ''' </summary>
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents txtETTN As System.Windows.Forms.TextBox
    Friend WithEvents Lblettn As System.Windows.Forms.Label

    Dim indirimlitutar As Double
    Dim Yazilitutar As String
    Dim pcount As Integer
    Dim cons As Integer
    Dim psay As Decimal
    Dim uyari As Integer
    Dim kdvsiztutar As Double
    Dim kdvtutari As Double
    Dim anatutar As Double
    Dim fiyatbirimi As String
    ''' <summary>
    ''' Private gives the same access that a plain Dim has on the fields around it.
    ''' </summary>
    Private efaturamodulaktif As Boolean
    Dim efaturamukellefi As Boolean
    Dim sessionid As String
    Dim uuid As String
    Dim seri As String
    Dim gidenfatno As String
    Dim earsivmodulaktif As Boolean
    Dim report1 As Report
    ''' <summary>
    ''' All six names are String, because a single As clause at the end of a Dim list types every
    ''' name before it.
    ''' </summary>
    Dim SQLQuery, SQLQuery2, SQLQuery3, SQLQuery4, SQLQuery5, kdvstr As String
    Dim uyarildimi As Boolean
    Dim ac As Integer
End Class
