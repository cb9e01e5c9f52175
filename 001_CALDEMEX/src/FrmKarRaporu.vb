Imports System.Data.SqlClient

''' <summary>
''' Profit / loss report (MDIAna "Kar / Zarar Raporu"): per stock, the quantity sold between two
''' dates by the sales documents' stock movements (TBLSTHARK, F = 0), its sales amount (quantity by
''' the movement's price), its cost (quantity by the purchase price kept on the movement) and the
''' profit; returns of the sales screen count negative. Printed through raporlar\KarZararRaporu.frx.
''' From here the stock-based (FrmKarRaporu2) and product-based (UrunBazliKarZararRaporu) reports open.
''' </summary>
Public Class FrmKarRaporu
    ''' <summary>The movements of sales: invoices, the sales screen's invoices, its receipts and their returns.</summary>
    Friend Const SatisHareketleri As String = "Islem IN ('02 - Satıs Faturası', 'Satış Faturası', 'Hızlı SATIS Fişi', 'Hızlı IADE Fişi')"
    ''' <summary>Quantity, amount and cost of one movement; a return (incoming, negative price) counts negative.</summary>
    Friend Const KarAlanlari As String = "SUM(Cikis_Miktari - Giris_Miktari) AS Miktar, SUM((Cikis_Miktari - Giris_Miktari) * ABS(Fiyat)) AS Satis_Tutari, " &
                                         "SUM((Cikis_Miktari - Giris_Miktari) * Alis_Fiyat) AS Maliyet, SUM((Cikis_Miktari - Giris_Miktari) * (ABS(Fiyat) - Alis_Fiyat)) AS Kar"
    Dim tablo As New DataTable
    Dim report1 As FastReport.Report

    Private Sub FrmKarRaporu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = New Date(Today.Year, Today.Month, 1)
        DateTimePicker2.Value = Today
    End Sub

    Private Sub BtnListele_Click(sender As Object, e As EventArgs) Handles BtnListele.Click
        Dim komut As New SqlCommand("SELECT Stok_Kodu, Stok_Adi, " & KarAlanlari & " FROM TBLSTHARK WHERE F=0 AND Sirket_Kodu=@Sirket_Kodu AND Tarih BETWEEN @Ilk AND @Son AND " & SatisHareketleri &
                                    " GROUP BY Stok_Kodu, Stok_Adi ORDER BY Stok_Kodu", baglanti)
        tablo = Doldur(komut, DateTimePicker1.Value, DateTimePicker2.Value)
        DataGridView1.DataSource = tablo
        LblToplam.Text = Toplamlar(tablo)
    End Sub

    Private Sub BtnYazdir_Click(sender As Object, e As EventArgs) Handles BtnYazdir.Click
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\KarZararRaporu.frx")
        report1.RegisterData(tablo, "Kar Zarar")
        report1.GetDataSource("Kar Zarar").Enabled = True
        report1.SetParameterValue("IlkTarih", DateTimePicker1.Value.Date)
        report1.SetParameterValue("SonTarih", DateTimePicker2.Value.Date)
        report1.Show()
    End Sub

    Private Sub BtnStokBazli_Click(sender As Object, e As EventArgs) Handles BtnStokBazli.Click
        FrmKarRaporu2.MdiParent = MdiParent
        FrmKarRaporu2.Show()
    End Sub

    Private Sub BtnUrunBazli_Click(sender As Object, e As EventArgs) Handles BtnUrunBazli.Click
        UrunBazliKarZararRaporu.MdiParent = MdiParent
        UrunBazliKarZararRaporu.Show()
    End Sub

    ''' <summary>Fills the profit query with the company and the days from ilk to son.</summary>
    Friend Shared Function Doldur(komut As SqlCommand, ilk As Date, son As Date) As DataTable
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut.Parameters.Add("@Ilk", SqlDbType.DateTime).Value = ilk.Date
        komut.Parameters.Add("@Son", SqlDbType.DateTime).Value = son.Date.AddDays(1).AddSeconds(-1)
        Dim t As New DataTable
        Dim da As New SqlDataAdapter(komut)
        da.Fill(t)
        Return t
    End Function

    ''' <summary>The totals line: sales amount, cost and profit.</summary>
    Friend Shared Function Toplamlar(t As DataTable) As String
        Dim satis As Double = 0, maliyet As Double = 0, kar As Double = 0
        For Each r As DataRow In t.Rows
            satis += If(IsDBNull(r("Satis_Tutari")), 0, CDbl(r("Satis_Tutari")))
            maliyet += If(IsDBNull(r("Maliyet")), 0, CDbl(r("Maliyet")))
            kar += If(IsDBNull(r("Kar")), 0, CDbl(r("Kar")))
        Next
        Return "Satış : " & FormatNumber(satis, 2) & "   Maliyet : " & FormatNumber(maliyet, 2) & "   Kar : " & FormatNumber(kar, 2)
    End Function
End Class
