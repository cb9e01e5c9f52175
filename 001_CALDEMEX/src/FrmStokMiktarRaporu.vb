Imports System.Data.SqlClient

''' <summary>
''' Stock quantity report (MDIAna "Stok Miktar Raporu", permission 142): per stock and depot, the
''' quantities in and out of the active movements (TBLSTHARK, F = 0) up to the chosen date and the
''' quantity left; printed through raporlar\StokMiktarRaporu.frx.
''' </summary>
Public Class FrmStokMiktarRaporu
    Dim tablo As New DataTable
    Dim report1 As FastReport.Report

    Private Sub FrmStokMiktarRaporu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Inserts a "Tüm Depolar" row with an empty code at index 0. The query's @Depo_Kodu=''
        ' test treats an empty code as every depot.
        Dim depolar As DataTable = Module1.Depolar()
        Dim tum As DataRow = depolar.NewRow
        tum("Depo_Kodu") = ""
        tum("Depo_Adi") = "Tüm Depolar"
        depolar.Rows.InsertAt(tum, 0)
        CBoxDepo.DataSource = depolar
        CBoxDepo.DisplayMember = "Depo_Adi"
        CBoxDepo.ValueMember = "Depo_Kodu"
        Listele()
    End Sub

    Private Sub BtnListele_Click(sender As Object, e As EventArgs) Handles BtnListele.Click
        Listele()
    End Sub

    Sub Listele()
        Dim komut As New SqlCommand("SELECT Depo_Kodu, Depo_Adi, Stok_Kodu, Stok_Adi, Birim, SUM(Giris_Miktari) AS Giris, SUM(Cikis_Miktari) AS Cikis, SUM(Giris_Miktari) - SUM(Cikis_Miktari) AS Miktar " &
                                    "FROM TBLSTHARK WHERE F=0 AND Sirket_Kodu=@Sirket_Kodu AND Tarih<=@Tarih AND (@Depo_Kodu='' OR Depo_Kodu=@Depo_Kodu) " &
                                    "GROUP BY Depo_Kodu, Depo_Adi, Stok_Kodu, Stok_Adi, Birim ORDER BY Stok_Kodu, Depo_Kodu", baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' Tarih is compared with <=, so the bound is the last second of the chosen day. A date
        ' picked at any time becomes 23:59:59 of that day, which includes all of that day's
        ' movements.
        komut.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DateTimePicker1.Value.Date.AddDays(1).AddSeconds(-1)
        ' A missing selection falls back to "", which also lists all depots.
        komut.Parameters.AddWithValue("@Depo_Kodu", If(CBoxDepo.SelectedValue, ""))
        ' A fresh table on each listing means BtnYazdir prints exactly the rows last shown.
        tablo = New DataTable
        Dim da As New SqlDataAdapter(komut)
        da.Fill(tablo)
        DataGridView1.DataSource = tablo
        Dim toplam As Double = 0
        For Each r As DataRow In tablo.Rows
            ' A NULL quantity counts as 0, and Val turns the summed value into a Double.
            toplam += Val(If(IsDBNull(r("Miktar")), 0, r("Miktar")))
        Next
        LblToplam.Text = "Kalem : " & tablo.Rows.Count & "   Toplam Miktar : " & toplam
    End Sub

    Private Sub BtnYazdir_Click(sender As Object, e As EventArgs) Handles BtnYazdir.Click
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\StokMiktarRaporu.frx")
        ' The registered name must match the data source name used inside StokMiktarRaporu.frx, or
        ' GetDataSource finds nothing to enable.
        report1.RegisterData(tablo, "Stok Miktarları")
        report1.GetDataSource("Stok Miktarları").Enabled = True
        report1.SetParameterValue("Tarih", DateTimePicker1.Value.Date)
        ' The display text is passed, so "Tüm Depolar" appears when no single depot is chosen.
        report1.SetParameterValue("Depo", CBoxDepo.Text)
        report1.Show()
    End Sub
End Class
