' Records a sales invoice as a cash-register transaction and resets the invoice form for a new
' entry. Fisi_Kasaya_Isle writes one row to TBLKASAISL through the shared connection and then
' refreshes the cash transactions form. Temizle empties the item grids and returns dates and
' selectors to their defaults.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports FastReport
Imports FastReport.Barcode
Imports Tulpep.NotificationWindow
Imports CALDEMEX.FrmResmiEntegrasyon

Partial Public Class FrmSatisFaturasi
    Inherits System.Windows.Forms.Form

    Public Sub Fisi_Kasaya_Isle()
        ' An empty cash-box text means no cash box was chosen, so the invoice is not posted to any
        ' register.
        If CBoxKasa.Text = "" Then
        Else
            Dim Kaydet = "INSERT INTO [TBLKASAISL]            ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi])   VALUES         (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@F   ,@Kullanici   ,@KayitTarihi )  "
            Dim komut As New SqlCommand(Kaydet, baglanti)
            komut.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
            komut.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            komut.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
            komut.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = "SATIS FATURASI"
            komut.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtcariadi.Text
            komut.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
            ' The invoice's net total is recorded as a debit (Borc), with credit and amount both
            ' set to 0.
            komut.Parameters.Add("@Borc", SqlDbType.Money).Value = TxtNetTutar.Text
            komut.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
            komut.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            komut.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = ""
            ' The cash-box code comes from the combo box's bound value, while its display text is
            ' stored separately as the name.
            komut.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = CBoxKasa.SelectedValue.ToString
            komut.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 50).Value = CBoxKasa.Text
            komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            komut.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            komut.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            komut.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
            komut.CommandType = CommandType.Text
            komut.ExecuteNonQuery()
            ' Refreshes the cash transactions form so it shows the row just inserted.
            FrmKasaIslemleri.Yenile()
        End If
    End Sub
    Public Sub Temizle()

        DataGridKalemler.Rows.Clear()
        DataGridResmiBilgiler.Rows.Clear()
        ' Called only after both grids are emptied, so it runs on a form with no item rows.
        Satirtoplamlarial()
        DtFaturaTarihi.Value = Now
        DtOdemeTarihi.Value = Now
        DtSiparisTarihi.Value = Now
        DtTasimaTarihi.Value = Now
        ' Setting index 0 requires at least one item in each of these two lists; otherwise
        ' WinForms raises ArgumentOutOfRangeException.
        CBoxDepo.SelectedIndex = 0
        CBoxGonderimTipi.SelectedIndex = 0
        ' An index of -1 leaves the cash box and salesperson unselected.
        CBoxKasa.SelectedIndex = -1
        CboxPlasiyer.SelectedIndex = -1
        CBoxSenaryo.Text = ""
        Checkirsaliyeyerinegecer.Checked = True
    End Sub

End Class
