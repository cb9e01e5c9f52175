Imports System.Data.SqlClient

''' <summary>
''' Product-based profit / loss report: for the product in TextBox1 (code) / TextBox2 (name), picked
''' from FrmStokListesi ("UrunBazliKarZararRaporu"), the quantity, amount, cost and profit of its
''' sales between two dates per customer.
''' </summary>
Public Class UrunBazliKarZararRaporu

    Private Sub UrunBazliKarZararRaporu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = New Date(Today.Year, Today.Month, 1)
        DateTimePicker2.Value = Today
    End Sub

    Private Sub BtnStokSec_Click(sender As Object, e As EventArgs) Handles BtnStokSec.Click
        FrmStokListesi.MdiParent = MdiParent
        FrmStokListesi.TextBox6.Text = "UrunBazliKarZararRaporu"
        FrmStokListesi.Show()
    End Sub

    Private Sub BtnListele_Click(sender As Object, e As EventArgs) Handles BtnListele.Click
        Dim komut As New SqlCommand("SELECT Cari_Kodu, Cari_Adi, " & FrmKarRaporu.KarAlanlari & " FROM TBLSTHARK WHERE F=0 AND Sirket_Kodu=@Sirket_Kodu AND Stok_Kodu=@Stok_Kodu AND Tarih BETWEEN @Ilk AND @Son AND " & FrmKarRaporu.SatisHareketleri &
                                    " GROUP BY Cari_Kodu, Cari_Adi ORDER BY Cari_Adi", baglanti)
        komut.Parameters.AddWithValue("@Stok_Kodu", TextBox1.Text)
        Dim tablo As DataTable = FrmKarRaporu.Doldur(komut, DateTimePicker1.Value, DateTimePicker2.Value)
        DataGridView1.DataSource = tablo
        LblToplam.Text = FrmKarRaporu.Toplamlar(tablo)
    End Sub
End Class
