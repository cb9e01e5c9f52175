Imports System.Data.SqlClient

''' <summary>
''' Quick-sale receipts (MDIAna "Hızlı Satış Fişleri", permission 838): the active receipts
''' (TBL_HSGFIS, F = 0) between two dates with their total, the lines (TBL_HSDFIS) of the current
''' one, and the receipt reopened read-only in a new sales screen, as the cash box list does.
''' </summary>
Public Class FrmHizliSatisFisleri
    ''' <summary>
    ''' Its CurrentChanged handler reloads the lines grid, so moving to another receipt in the list
    ''' shows that receipt's lines.
    ''' </summary>
    Dim WithEvents fisler As New BindingSource

    Private Sub FrmHizliSatisFisleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both dates start at today, so the form opens with today's receipts.
        DateTimePicker1.Value = Today
        DateTimePicker2.Value = Today
        Listele()
    End Sub

    Private Sub BtnListele_Click(sender As Object, e As EventArgs) Handles BtnListele.Click
        Listele()
    End Sub

    Sub Listele()
        Dim komut As New SqlCommand("SELECT Tarih, zaman, Fis_No, IslemNo, Cari_Kodu, Cari_Adi, Net_Tutar, Vardiya_No, Kullanici FROM TBL_HSGFIS WHERE F=0 AND Sirket_Kodu=@Sirket_Kodu AND Tarih BETWEEN @Ilk AND @Son ORDER BY Tarih, Primary_Key", baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut.Parameters.Add("@Ilk", SqlDbType.DateTime).Value = DateTimePicker1.Value.Date
        ' The end bound is the last second of the second date: picking the 5th as both dates gives
        ' 5th 00:00:00 to 5th 23:59:59, so BETWEEN covers the whole day.
        komut.Parameters.Add("@Son", SqlDbType.DateTime).Value = DateTimePicker2.Value.Date.AddDays(1).AddSeconds(-1)
        Dim tablo As New DataTable
        Dim da As New SqlDataAdapter(komut)
        da.Fill(tablo)
        fisler.DataSource = tablo
        DataGridFisler.DataSource = fisler
        ' The total is summed on the client from the fetched rows, so it always matches the listed
        ' receipts.
        Dim toplam As Double = 0
        For Each r As DataRow In tablo.Rows
            ' A null net amount counts as zero: 10.5, null and 4 give a total of 14.50.
            toplam += If(IsDBNull(r("Net_Tutar")), 0, CDbl(r("Net_Tutar")))
        Next
        LblToplam.Text = "Fiş Sayısı : " & tablo.Rows.Count & "   Toplam : " & FormatNumber(toplam, 2)
        ' Kalemler runs at the end, so the lines grid follows the reloaded list.
        Kalemler()
    End Sub

    ''' <summary>Shows the lines of the current receipt.</summary>
    Sub Kalemler()
        Dim islemno As String = ""
        ' With no current receipt, the lines query still runs, with an empty IslemNo.
        If fisler.Current IsNot Nothing Then islemno = CType(fisler.Current, DataRowView)("IslemNo").ToString
        Dim komut As New SqlCommand("SELECT Stok_Kodu, Stok_Adi, Miktar, Birim, Kdv, Tutar, Kdv_Tutari, Kdvli_Tutar FROM TBL_HSDFIS WHERE F=0 AND Sirket_Kodu=@Sirket_Kodu AND IslemNo=@IslemNo ORDER BY Primary_Key", baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut.Parameters.AddWithValue("@IslemNo", islemno)
        Dim tablo As New DataTable
        Dim da As New SqlDataAdapter(komut)
        da.Fill(tablo)
        DataGridKalemler.DataSource = tablo
    End Sub

    ''' <summary>
    ''' Moving to another receipt in the list re-runs the lines query for that receipt.
    ''' </summary>
    Private Sub fisler_CurrentChanged(sender As Object, e As EventArgs) Handles fisler.CurrentChanged
        Kalemler()
    End Sub

    Private Sub BtnAc_Click(sender As Object, e As EventArgs) Handles BtnAc.Click
        FisiAc()
    End Sub

    Private Sub DataGridFisler_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridFisler.CellDoubleClick
        ' A double-click on the header row has RowIndex -1 and opens nothing.
        If e.RowIndex >= 0 Then FisiAc()
    End Sub

    ''' <summary>
    ''' Opens the current receipt in a new sales screen with its selling buttons off, the way
    ''' FrmKasaIslemleri opens a quick-sale receipt.
    ''' </summary>
    Sub FisiAc()
        If fisler.Current Is Nothing Then Exit Sub
        Dim parametreTamMi As Boolean = False
        ' The sales screen needs the quick-sale parameters; if the flag is still False after this
        ' call, no screen opens.
        TeraziPortBilgileriGetir(parametreTamMi)
        If parametreTamMi = False Then
            MsgBox("Lütfen Hızlı Satış Parametrelerini Düzenleyiniz.", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
            Exit Sub
        End If
        Dim Nf_FrmSatisEkrani As New FrmSatisEkrani
        Nf_FrmSatisEkrani.MdiParent = Me.MdiParent
        ' The screen is shown before the receipt is loaded, so its own load has run and the
        ' receipt data replaces it.
        Nf_FrmSatisEkrani.Show()
        Nf_FrmSatisEkrani.Fis_Bilgileri_Getir(CType(fisler.Current, DataRowView)("IslemNo").ToString)
        ' Disabling these controls after loading leaves the screen view-only; disabling
        ' TabControl1 also makes the controls inside it unusable.
        For Each kontrol As Control In New Control() {Nf_FrmSatisEkrani.BtnOdemeAl, Nf_FrmSatisEkrani.BtnFatura, Nf_FrmSatisEkrani.BtnNakit, Nf_FrmSatisEkrani.BtnKrediKart,
                Nf_FrmSatisEkrani.BtnIndirim, Nf_FrmSatisEkrani.BtnIndirimTemizle, Nf_FrmSatisEkrani.BtnVardiya, Nf_FrmSatisEkrani.TxtBarkod, Nf_FrmSatisEkrani.TabControl1,
                Nf_FrmSatisEkrani.BtnTemizle, Nf_FrmSatisEkrani.BtnSil, Nf_FrmSatisEkrani.BtnYazdir, Nf_FrmSatisEkrani.BtnFiyat,
                Nf_FrmSatisEkrani.BtnMiktar, Nf_FrmSatisEkrani.BtnParaUstu, Nf_FrmSatisEkrani.BtnIadeAl, Nf_FrmSatisEkrani.BtnBeklet, Nf_FrmSatisEkrani.BtnBListesi, Nf_FrmSatisEkrani.BtnCariSec, Nf_FrmSatisEkrani.BtnMEkrani}
            kontrol.Enabled = False
        Next
    End Sub
End Class
