' Fills line rows of the DataGridKalemler grid from TBLSTOK, either for the stock code already
' typed into the current row (StokKoduAra) or for a scanned barcode (barkodkoduara). Both methods
' query through the form's baglanti connection and filter by the company code in
' FrmGiris.txtsubekodu. Both use DataGridView4 as a staging grid, and its first row is copied into
' the line. Pricing depends on form state: kdvstr decides whether the VAT rate is added, and
' fiyatturu picks which Satis_Fiyati column is used. Both methods write the chosen Fiyat_Birimi to
' fiyatbirimi, but only the barcode path recomputes totals through Satirtoplamlarial.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Web.Script.Serialization
Imports RestSharp
Imports System.Data.OleDb
Imports System.Text
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports FastReport
Partial Public Class FrmVerilenIadeIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the Stok_Kodu of the row holding the current cell and, when exactly one stock record
    ''' matches, fills that row's barcode, name, unit, VAT rate, depot and prices; zero or several
    ''' matches leave the row untouched. A current cell must exist, since every row index here comes
    ''' from DataGridKalemler.CurrentCell.
    ''' </summary>
    Public Sub StokKoduAra()
        Dim BindingSource1 As BindingSource = New BindingSource()
        Dim Dataset1 As DataSet = New DataSet()


        Dim AramaStr As String = "SELECT  Barkod, Stok_Kodu,Stok_Adi,Fiyat_Birimi,Kdv_Oran1,Satis_Fiyati1,Satis_Fiyati2,Satis_Fiyati3,Satis_Fiyati4,Fiyat_Birimi  FROM TBLSTOK A WHERE Sirket_Kodu=@Sirket_Kodu AND Stok_Kodu = @Stok_Kodu"

        Dim Komut As New SqlCommand(AramaStr, baglanti)
        Komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Komut.Parameters.AddWithValue("@Stok_Kodu", System.Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
        Dim Adaptor As New SqlDataAdapter(Komut)
        Adaptor.Fill(Dataset1, "TBLSTOKStokKodu")
        BindingSource1.DataSource = Dataset1.Tables("TBLSTOKStokKodu")
        DataGridView4.DataSource = BindingSource1
        DataGridView4.Refresh()
        If DataGridView4.RowCount = 1 Then
            DataGridKalemler.Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Barkod", 0).Value
            DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value
            DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value
            ' sbtdepoadi is split on "-" and the loop exits after its first pass, so only the
            ' first two pieces are used: for "D1-Main", Depo_Kodu becomes "D1" and Depo_Adi
            ' "Main".
            Dim Depos As Object = Split(sbtdepoadi, "-", -1, CompareMethod.Text)
            Dim X As Integer
            For X = 0 To UBound(Depos)
                DataGridKalemler.Item("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = Depos(X)
                DataGridKalemler.Item("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = Depos(X + 1)
                Exit For
            Next
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
            ' An ArgumentOutOfRangeException anywhere in this pricing block is swallowed, leaving
            ' the price cells as far as they had been written.
            Try
                Dim whatssapp As Integer
                ' When kdvstr is "Hariç" the rate is 0, so gross and net prices both equal the
                ' list price; otherwise Kdv_Oran1 is added on top.
                If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                    whatssapp = 0
                Else
                    whatssapp = DataGridView4.Item("Kdv_Oran1", 0).Value
                End If

                ' Example: price 50 with rate 18 gives 50 * 1.18 = 59.
                If fiyatturu = "1-1.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati1", 0).Value * ((100 + whatssapp) * 0.01)
                If fiyatturu = "2-2.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati2", 0).Value * ((100 + whatssapp) * 0.01)
                If fiyatturu = "3-3.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati3", 0).Value * ((100 + whatssapp) * 0.01)
                If fiyatturu = "4-4.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati4", 0).Value * ((100 + whatssapp) * 0.01)
                ' Birim_Fiyat divides the VAT back out of Birim_Fiyat2, so with rate 18 a gross 59
                ' returns to 50. If fiyatturu matches none of the four values, Birim_Fiyat2 keeps
                ' what the row already held and Birim_Fiyat is derived from that.
                DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + whatssapp) / 100)

            Catch ex As ArgumentOutOfRangeException
            End Try


            ' Vergi_Orani and Vergi_Tutari are reset to 0 on every successful lookup.
            fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value
            DataGridKalemler.Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Resolves a scanned barcode to a stock barcode and quantity, then either adds the quantity to
    ''' an existing line with the same barcode or inserts a new line at the top of DataGridKalemler.
    ''' </summary>
    Public Sub barkodkoduara(ByVal barkod As String)
        Dim miktar As Double
        Dim xerar As Integer
        Dim str As String
        Dim Bolucu As String
        xerar = 0
        str = ""
        Dim OnekTablo As DataTable = New DataTable()
        ' The first two characters of the barcode are looked up in tblbrkdayr; a match supplies
        ' Bolen as xerar and Aciklama as the decoding mode, while no match leaves xerar 0 and str
        ' empty.
        Using OnekKomut As New SqlCommand("Select Bolen, Aciklama from tblbrkdayr where Barkod_Oneki=@Barkod_Oneki AND Sirket_Kodu=@Sirket_Kodu", baglanti)
            OnekKomut.Parameters.AddWithValue("@Barkod_Oneki", Microsoft.VisualBasic.Left(barkod, 2))
            OnekKomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Using OnekAdaptor As New SqlDataAdapter(OnekKomut)
                OnekAdaptor.Fill(OnekTablo)
            End Using
        End Using
        If OnekTablo.Rows.Count > 0 Then
            If Not IsDBNull(OnekTablo.Rows(0)("Bolen")) Then xerar = CInt(OnekTablo.Rows(0)("Bolen"))
            If Not IsDBNull(OnekTablo.Rows(0)("Aciklama")) Then str = System.Convert.ToString(OnekTablo.Rows(0)("Aciklama"))
        End If
        ' Characters 3 to 7 become the stock barcode and characters 8 to 12 the amount. For
        ' "2700123045001" with Bolen 1000, Bolucu is "123", because CInt drops the leading zeros,
        ' and miktar is 4500 / 1000 = 4.5.
        If str = "Gramaj" Then
            Bolucu = CInt(Mid(barkod, 3, 5))
            miktar = CDbl(Mid(barkod, 8, 5)) / xerar
        End If
        ' Same fields, but multiplied: an amount of "00003" with Bolen 6 gives a quantity of 18.
        If str = "Adet" Then
            Bolucu = CInt(Mid(barkod, 3, 5))
            miktar = CDbl(Mid(barkod, 8, 5)) * xerar
        End If
        ' With no prefix match, the whole barcode is the search key and the quantity comes from
        ' TextBox63.
        If str = "" Then
            Bolucu = barkod
            miktar = CDbl(TextBox63.Text)
        End If

        Dim BindingSource1 As BindingSource = New BindingSource()
        Dim Dataset1 As DataSet = New DataSet()
        Dim AramaStr As String = " Select * FROM TBLSTOK WHERE     (Barkod = @Barkod) AND (Sirket_Kodu = @Sirket_Kodu) "
        Dim Komut As New SqlCommand(AramaStr, baglanti)
        ' An Aciklama other than the three handled values leaves Bolucu Nothing, so the search
        ' runs with an empty barcode and miktar stays 0.
        Komut.Parameters.AddWithValue("@Barkod", If(Bolucu, ""))
        Komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim Adaptor As New SqlDataAdapter(Komut)
        Adaptor.Fill(Dataset1, "TBLSTOKBarkod")
        BindingSource1.DataSource = Dataset1.Tables("TBLSTOKBarkod")
        DataGridView4.DataSource = BindingSource1
        DataGridView4.Refresh()
        ' No match does nothing here beyond the total refresh after the Select.
        Select Case DataGridView4.RowCount
            Case 1

                ' An existing line whose trimmed Barkod_Kodu equals Bolucu gets the quantity
                ' added; Exit Select then skips the insert below but still reaches
                ' Satirtoplamlarial.
                For Each cell As DataGridViewRow In DataGridKalemler.Rows
                    If Trim(cell.Cells("Barkod_Kodu").Value) = Trim(Bolucu) Then
                        cell.Cells("Miktar").Value = cell.Cells("Miktar").Value + miktar
                        TextBox63.Text = 1
                        TextBox62.SelectionStart = 0
                        TextBox62.SelectionLength = 100
                        TextBox62.Focus()
                        Exit Select
                    End If
                Next
                ' Rows.Insert(0, 1) adds one empty row at index 0, and moving CurrentCell there
                ' makes every following CurrentCell.RowIndex address the new line.
                DataGridKalemler.Rows.Insert(0, 1)
                DataGridKalemler.CurrentCell = DataGridKalemler.Rows(0).Cells(0)
                DataGridKalemler.Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = Bolucu
                DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Kodu", 0).Value
                DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value
                DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value
                DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Turu", 0).Value
                DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = miktar
                ' Depot comes from TextBox26 and TextBox64 on this path, not from sbtdepoadi as in
                ' StokKoduAra.
                DataGridKalemler.Item("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = TextBox26.Text
                DataGridKalemler.Item("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = TextBox64.Text

                ' A freshly inserted row has no Birim, and Nothing compares equal to "" in Visual
                ' Basic, so it takes Fiyat_Birimi from the stock record.
                If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                    DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
                End If
                DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
                ' Same VAT and price computation as StokKoduAra, with the same swallowed
                ' ArgumentOutOfRangeException.
                Try
                    Dim whatssapp As Integer
                    If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                        whatssapp = 0
                    Else
                        whatssapp = DataGridView4.Item("Kdv_Oran1", 0).Value
                    End If
                    If fiyatturu = "1-1.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati1", 0).Value * ((100 + whatssapp) * 0.01)
                    If fiyatturu = "2-2.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati2", 0).Value * ((100 + whatssapp) * 0.01)
                    If fiyatturu = "3-3.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati3", 0).Value * ((100 + whatssapp) * 0.01)
                    If fiyatturu = "4-4.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati4", 0).Value * ((100 + whatssapp) * 0.01)
                    DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + whatssapp) / 100)
                Catch ex As ArgumentOutOfRangeException
                End Try
                fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value
                DataGridKalemler.Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
                DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0

                ' Resetting TextBox63 to 1 and selecting the text in TextBox62 readies the next
                ' scan, and the merge path above does the same.
                TextBox63.Text = 1
                TextBox62.SelectionStart = 0
                TextBox62.SelectionLength = 100
                TextBox62.Focus()

            ' Several matching stock records only raise a message, and no line is added.
            Case Is > 1
                MsgBox("Birden Fazla Urun Bulundu")
        End Select
        ' Runs after every outcome of the Select, including no match and a merged quantity.
        Satirtoplamlarial()

    End Sub
    ''' <summary>
    ''' Highlights txtcarikod and its label while it has focus.
    ''' </summary>
    Private Sub TextBox6_GotFocus(sender As Object, e As EventArgs) Handles txtcarikod.GotFocus
        txtcarikod.BackColor = Color.LightYellow
        Label8.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Same highlighting for txtcariadi, with Label7.
    ''' </summary>
    Private Sub TextBox7_GotFocus(sender As Object, e As EventArgs) Handles txtcariadi.GotFocus
        txtcariadi.BackColor = Color.LightYellow
        Label7.ForeColor = Color.Blue
    End Sub


End Class
