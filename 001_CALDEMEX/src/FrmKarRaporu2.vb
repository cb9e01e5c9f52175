Imports System.Data.SqlClient

''' <summary>
''' Stock-based profit report: each sales movement of the stock in TextBox5 (code) / TextBox3 (name),
''' picked from FrmStokListesi ("Kar Raporu"), between two dates, with its amount, cost and profit.
''' </summary>
Public Class FrmKarRaporu2

    Private Sub FrmKarRaporu2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = New Date(Today.Year, Today.Month, 1)
        DateTimePicker2.Value = Today
    End Sub

    Private Sub BtnStokSec_Click(sender As Object, e As EventArgs) Handles BtnStokSec.Click
        FrmStokListesi.MdiParent = MdiParent
        FrmStokListesi.TextBox6.Text = "Kar Raporu"
        FrmStokListesi.Show()
    End Sub

    Private Sub BtnListele_Click(sender As Object, e As EventArgs) Handles BtnListele.Click
        Dim komut As New SqlCommand("SELECT Tarih, Islem, Fis_No, Cari_Kodu, Cari_Adi, " & FrmKarRaporu.KarAlanlari & " FROM TBLSTHARK WHERE F=0 AND Sirket_Kodu=@Sirket_Kodu AND Stok_Kodu=@Stok_Kodu AND Tarih BETWEEN @Ilk AND @Son AND " & FrmKarRaporu.SatisHareketleri &
                                    " GROUP BY Primary_Key, Tarih, Islem, Fis_No, Cari_Kodu, Cari_Adi ORDER BY Tarih, Primary_Key", baglanti)
        komut.Parameters.AddWithValue("@Stok_Kodu", TextBox5.Text)
        Dim tablo As DataTable = FrmKarRaporu.Doldur(komut, DateTimePicker1.Value, DateTimePicker2.Value)
        DataGridView1.DataSource = tablo
        LblToplam.Text = FrmKarRaporu.Toplamlar(tablo)
    End Sub
End Class
