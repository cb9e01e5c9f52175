Imports FastReport
Imports System.IO.Ports
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtnSatisIptal As Button
    Friend WithEvents BtnFisSonlandir As Button
    Friend WithEvents BtnCariListe As Button
    Friend WithEvents Btncarikapat As Button
    Friend WithEvents Fat_Btn_Sorgula As Button

    Dim tpozitifmi As Boolean
    Dim sabitcarikod As String
    Dim sabitcariadi As String
    '  DIM URUNARA
    Dim urunresmi As PictureBox
    Dim urunlabel As Label
    ''' <summary>
    ''' Plain Dim, not WithEvents, so it holds only the last button assigned. Reassigning it neither
    ''' detaches that button's handlers nor removes the button from the screen.
    ''' </summary>
    Dim urunadibuton As Button

    Dim teraziurunresmi As PictureBox
    Dim teraziurunlabel As Label
    ''' <summary>
    ''' The same single-reference rule applies to both buttons declared here.
    ''' </summary>
    Dim bekleyenbuton As Button
    Dim kaldirbuton As Button

    Dim fiyatbirimi As String
    Dim indirimlitutar As Double


    Dim index As Integer
    ''' <summary>
    ''' In VB.NET every name in a comma list takes the trailing type, so all five are Double, not
    ''' just the last. All of them start at 0.
    ''' </summary>
    Dim kdvsiztutar, kdvtutari, hmiktar, brfiyat, anatutar As Double
    ' TOPLAMA ISLEMLERI
    Dim fiyatturu As String

    Dim fatislemno As String
    ''' <summary>
    ''' All eleven totals are Double and start at 0. They keep their values for the life of the
    ''' form, and only an explicit assignment resets them.
    ''' </summary>
    Dim tutartoplam, kdvtoplam, ekvergitoplami, indirimtoplami, toplampuanmiktar, toplampuandeger, masraftutartoplam, aratoplam, geneltoplampuandeger, geneltoplampuanmiktar, toplamnet As Double
    Dim AsilHsira As String ' ASIL HANGİ SICIL /KASA SIRASIYLA İşlem yapıyorsa onu ayırır

    ''' <summary>
    ''' These four are Public fields with no checks on assignment. Any code holding the form can
    ''' read or overwrite them.
    ''' </summary>
    Public seri As String
    Public kod1 As String
    Public ayrac As String
    Public kod2 As String
    Dim eskifisno As String
    Dim uuid As String
    Dim vno As String

    Dim report1 As Report



    'MİKS FİYAT İÇİN


    Dim SQLQuery As String


    Dim MiktarliStokListesi As DataTable

    Dim gelenfisno As Integer ' Adisyon fişinden gelecek fiş
    Dim gelenzno As Integer ' adisyon fişlerine x rapor olmayacağı için satışa aktarıldığında Z Rapor numarasını aldığı için elektronik kasanın , ''Nakit ödeme'' kısmından ödeme yapınca adisyon fişine işlenecek

    ''' <summary>
    ''' All three are Boolean and start False until set.
    ''' </summary>
    Dim efaturamodulaktif As Boolean
    Dim earsivmodulaktif As Boolean


    Dim termarka As String
    Dim termodel As String

    ''' <summary>
    ''' A Thread runs once; calling Start again after it has started throws ThreadStateException, so
    ''' each run needs a new instance. Code on this thread must reach form controls through Invoke
    ''' or BeginInvoke. Unless IsBackground is set, the thread keeps the process alive after the
    ''' form closes.
    ''' </summary>
    Dim rdthread As Threading.Thread

    ''' <summary>
    ''' RaiseEvent with no subscribers does nothing and throws no error, so the event may be raised
    ''' before any listener attaches.
    ''' </summary>
    Public Event PortData As PortDataEventHandler
    ''' <summary>
    ''' A cancelled source stays cancelled and cannot be reset, so cancelling a later payment needs
    ''' a new instance. It is Nothing until first assigned.
    ''' </summary>
    Private odemeiptalet As CancellationTokenSource

End Class
