Imports System.Threading.Thread
Imports FastReport
Imports Tulpep.NotificationWindow
Imports InposExt


Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

    Sub Guncelle()

        Dim SqlQrty As String

        ' One batch updates the account row by key, then rewrites code and name in each related
        ' table where they match @EskiCari_Kod within the user's branch, and commits at the end.
        ' An error rolls the whole batch back.
        SqlQrty = " SET XACT_ABORT ON BEGIN TRAN " &
            " SELECT @EskiCari_Kod = [Cari_Kod] FROM [TBLCARI] WHERE Primary_Key = @Primary_Key " &
            " UPDATE [TBLCARI]" &
             "   SET [Cari_Kod] = @Cari_Kod" &
             "  ,[Cari_Adi] = @Cari_Adi" &
             "   ,[Adres] = @Adres" &
             "   ,[Ulke_Kodu] = @Ulke_Kodu" &
             "  ,[Ulke] = @Ulke" &
             "   ,[Il_Kodu] = @Il_Kodu" &
             "  ,[Il] = @Il" &
             "   ,[Ilce_Kodu] = @Ilce_Kodu" &
             "  ,[Ilce] = @Ilce" &
             "   ,[Posta_Kodu] = @Posta_Kodu" &
             "   ,[Sahis_Sirketi] = @Sahis_Sirketi" &
             "  ,[Ad] = @Ad" &
             "   ,[Soyad] = @Soyad" &
             "   ,[Vergi_Dairesi] = @Vergi_Dairesi" &
             "   ,[TC_Kimlik_No] = @TC_Kimlik_No" &
             "  ,[Vergi_Kimlik_No] = @Vergi_Kimlik_No" &
             "  ,[Telefon1] = @Telefon1" &
             "   ,[Telefon1_Dahili] = @Telefon1_Dahili" &
             "  ,[Telefon2] = @Telefon2" &
             "   ,[Telefon2_Dahili] = @Telefon2_Dahili" &
             "  ,[Cep_Telefonu] = @Cep_Telefonu" &
             "  ,[Fax] = @Fax" &
             "   ,[Fax_Dahili] = @Fax_Dahili" &
             "   ,[Ilgili_Kisi] = @Ilgili_Kisi" &
             "  ,[E_Posta] = @E_Posta" &
             "   ,[Web_Sayfa] = @Web_Sayfa" &
             "   ,[Plasiyer_Kodu] = @Plasiyer_Kodu" &
             "   ,[Plasiyer_Adi] = @Plasiyer_Adi" &
             "   ,[Mutabakat_Tarihi] = @Mutabakat_Tarihi" &
             "  ,[Vade_Gunu] = @Vade_Gunu" &
             "  ,[Iskonto_Orani] = @Iskonto_Orani" &
             "  ,[Fiyat_Turu] = @Fiyat_Turu" &
             "   ,[Hesap_Limiti] = @Hesap_Limiti" &
             "  ,[Kilit] = @Kilit" &
             "   ,[Resim] = @Resim" &
             "   ,[Aciklama] = @Aciklama" &
             "   ,[Sirket_Kodu] = @SirketKodu" &
             "   ,[Cari_Grup] = @Cari_Grup" &
             "   ,[Senaryo] = @Senaryo" &
             "   ,[E_Fatura] = @E_Fatura" &
             "  ,[TIG_Kodu] = @TIG_Kodu" &
             "  ,[Kullanici] = @Kullanici" &
             "  ,[KayitTarihi] = @KayitTarihi" &
             "  WHERE Primary_Key = @Primary_Key " &
         "  UPDATE [dbo].[TBLCARIHAR] SET [Cari_Kod] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
         " WHERE [Cari_Kod]=@EskiCari_Kod " &
               " AND Sirket_Kodu=@SirketKodu" & vbCr &
               " UPDATE [dbo].[TBLSTHARK] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
         " WHERE [Cari_Kodu]=@EskiCari_Kod " &
               " AND Sirket_Kodu=@SirketKodu" & vbCr &
               " UPDATE [dbo].[TBLHSBLIST] SET [Cari_Kod] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
         " WHERE [Cari_Kod]=@EskiCari_Kod " &
               " AND Sirket_Kodu=@SirketKodu" & vbCr &
               " UPDATE [dbo].[TBLCARIIBAN] SET [Cari_Kod] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
         " WHERE [Cari_Kod]=@EskiCari_Kod " &
               " AND Sirket_Kodu=@SirketKodu" & vbCr &
               " UPDATE [dbo].[TBLNAKIT] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
         " WHERE [Cari_Kodu]=@EskiCari_Kod " &
               " AND Sirket_Kodu=@SirketKodu" & vbCr &
               " UPDATE [dbo].[TBL_ADFATURA] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
         " WHERE [Cari_Kodu]=@EskiCari_Kod " &
               " AND Sirket_Kodu=@SirketKodu" & vbCr &
               " UPDATE [dbo].[TBL_SDFATURA] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
         " WHERE [Cari_Kodu]=@EskiCari_Kod " &
               " AND Sirket_Kodu=@SirketKodu" & vbCr &
               " UPDATE [dbo].[TBL_ADIRSALIYE] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
         " WHERE [Cari_Kodu]=@EskiCari_Kod " &
               " AND Sirket_Kodu=@SirketKodu" & vbCr &
               " UPDATE [dbo].[TBL_SDIRSALIYE] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
         " WHERE [Cari_Kodu]=@EskiCari_Kod " &
               " AND Sirket_Kodu=@SirketKodu" & vbCr &
               " UPDATE [dbo].[TBL_AGIRSALIYE] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
         " WHERE [Cari_Kodu]=@EskiCari_Kod " &
               " AND Sirket_Kodu=@SirketKodu" & vbCr &
               " UPDATE [dbo].[TBL_AGFATURA] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
         " WHERE [Cari_Kodu]=@EskiCari_Kod " &
               " AND Sirket_Kodu=@SirketKodu" & vbCr &
               " UPDATE [dbo].[TBL_HSGFIS] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
         " WHERE [Cari_Kodu]=@EskiCari_Kod " &
               " AND Sirket_Kodu=@SirketKodu" & vbCr &
               " UPDATE [dbo].[TBL_HSSABIT] SET [Cari_Kod] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
         " WHERE [Cari_Kod]=@EskiCari_Kod " &
               " AND Sirket_Kodu=@SirketKodu " & vbCr &
               " UPDATE [dbo].[TBL_SGFATURA] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
         " WHERE [Cari_Kodu]=@EskiCari_Kod " &
               " AND Sirket_Kodu=@SirketKodu" & vbCr &
               " COMMIT TRAN "

        ' The command runs on the shared connection, which must already be open.
        Dim SqlCmend As New SqlClient.SqlCommand(SqlQrty, baglanti)

        SqlCmend.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = Fat_Txt_CariKod.Text 'Carı kod
        SqlCmend.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 500).Value = Fat_Txt_CariAdi.Text 'carı ad soyad
        SqlCmend.Parameters.Add("@Adres", SqlDbType.VarChar, 500).Value = Fat_Txt_Adres.Text  'adres
        ' Country code and country are fixed values. Province and district codes are blank, and
        ' only their names come from the form.
        SqlCmend.Parameters.Add("@Ulke_Kodu", SqlDbType.VarChar, 50).Value = "52"
        SqlCmend.Parameters.Add("@Ulke", SqlDbType.VarChar, 50).Value = "Türkiye"
        SqlCmend.Parameters.Add("@Il_Kodu", SqlDbType.VarChar, 50).Value = ""
        SqlCmend.Parameters.Add("@Il", SqlDbType.VarChar, 50).Value = Fat_Txt_Il.Text 'il
        SqlCmend.Parameters.Add("@Ilce_Kodu", SqlDbType.VarChar, 50).Value = ""

        SqlCmend.Parameters.Add("@Ilce", SqlDbType.VarChar, 50).Value = Fat_Txt_Ilce.Text  'ilce
        SqlCmend.Parameters.Add("@Posta_Kodu", SqlDbType.VarChar, 50).Value = Fat_Txt_PostaKodu.Text  'posta kodu
        'posta kodu

        ' limited company yada şahis firmaları icin
        If Fat_TxtVKNTCKN.TextLength = 11 Then
            ' An 11-character number is a personal identity number, so the account is flagged as a
            ' sole proprietorship. Any other length gives 0.
            SqlCmend.Parameters.Add("@Sahis_Sirketi", SqlDbType.Bit).Value = 1
        Else
            SqlCmend.Parameters.Add("@Sahis_Sirketi", SqlDbType.Bit).Value = 0
        End If

        SqlCmend.Parameters.Add("@Ad", SqlDbType.VarChar, 50).Value = Fat_Txt_Ad.Text  'isim
        ' isim
        SqlCmend.Parameters.Add("@Soyad", SqlDbType.VarChar, 50).Value = Fat_Txt_Soyad.Text  ' soyisim
        ' soyisim


        SqlCmend.Parameters.Add("@Vergi_Dairesi", SqlDbType.VarChar, 50).Value = Fat_Txt_VergiDairesi.Text 'vergi dairesi yada  tckimlik no
        ' Length picks the identity type: 10 characters go to Vergi_Kimlik_No and 11 to
        ' TC_Kimlik_No, with the other column blanked. Any other length blanks both. Each branch
        ' adds both parameters, and only one branch runs.
        If Fat_TxtVKNTCKN.TextLength = 10 Then 'vergino ya da tckimlik
            SqlCmend.Parameters.Add("@Vergi_Kimlik_No", SqlDbType.VarChar, 10).Value = Fat_TxtVKNTCKN.Text  'vergi no
            SqlCmend.Parameters.Add("@TC_Kimlik_No", SqlDbType.VarChar, 11).Value = ""  'tc kimlik no
        ElseIf Fat_TxtVKNTCKN.TextLength = 11 Then 'vergino ya da tckimlik
            SqlCmend.Parameters.Add("@TC_Kimlik_No", SqlDbType.VarChar, 11).Value = Fat_TxtVKNTCKN.Text  'tc kimlik no
            SqlCmend.Parameters.Add("@Vergi_Kimlik_No", SqlDbType.VarChar, 10).Value = ""  'vergi no
        Else
            SqlCmend.Parameters.Add("@TC_Kimlik_No", SqlDbType.VarChar, 11).Value = ""  'tc kimlik no
            SqlCmend.Parameters.Add("@Vergi_Kimlik_No", SqlDbType.VarChar, 10).Value = ""  'vergi no
        End If

        ' Phone, fax, contact, e-mail, web and sales-rep fields are written as blanks on every
        ' save. Any values already stored for this account are replaced.
        SqlCmend.Parameters.Add("@Telefon1", SqlDbType.VarChar, 50).Value = " "

        SqlCmend.Parameters.Add("@Telefon1_Dahili", SqlDbType.VarChar, 50).Value = ""
        SqlCmend.Parameters.Add("@Telefon2", SqlDbType.VarChar, 50).Value = ""
        SqlCmend.Parameters.Add("@Telefon2_Dahili", SqlDbType.VarChar, 50).Value = ""
        SqlCmend.Parameters.Add("@Cep_Telefonu", SqlDbType.VarChar, 50).Value = ""  'telefon
        SqlCmend.Parameters.Add("@Fax", SqlDbType.VarChar, 50).Value = "" 'Fax
        SqlCmend.Parameters.Add("@Fax_Dahili", SqlDbType.VarChar, 50).Value = ""
        SqlCmend.Parameters.Add("@Ilgili_Kisi", SqlDbType.VarChar, 50).Value = ""
        SqlCmend.Parameters.Add("@E_Posta", SqlDbType.VarChar, 50).Value = ""  'eposta 
        SqlCmend.Parameters.Add("@Web_Sayfa", SqlDbType.VarChar, 50).Value = ""
        SqlCmend.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
        SqlCmend.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        ' The reconciliation time is set to the last second of today, 23:59:59 on the current
        ' date. The formatted string is converted to DateTime when the command runs.
        SqlCmend.Parameters.Add("@Mutabakat_Tarihi", SqlDbType.DateTime).Value = Format(Now, "yyyy-MM-dd 23:59:59") ' Tarih
        ' Payment term, discount, account limit and price type are reset to these defaults on each
        ' save.
        SqlCmend.Parameters.Add("@Vade_Gunu", SqlDbType.Int).Value = 0
        SqlCmend.Parameters.Add("@Iskonto_Orani", SqlDbType.Int).Value = 0
        SqlCmend.Parameters.Add("@Fiyat_Turu", SqlDbType.VarChar, 50).Value = "1-1.Fiyat"
        SqlCmend.Parameters.Add("@Hesap_Limiti", SqlDbType.Money).Value = 0
        SqlCmend.Parameters.Add("@Kilit", SqlDbType.VarChar, 20).Value = "Etkin Degil"
        SqlCmend.Parameters.Add("@Resim", SqlDbType.VarChar, 500).Value = ""
        SqlCmend.Parameters.Add("@Aciklama", SqlDbType.VarChar, 500).Value = ""

        ' The branch code from the login form fills Sirket_Kodu on the account and limits every
        ' related-table update to that branch.
        SqlCmend.Parameters.Add("@Sirketkodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text 'Kullanicinin Sube kodu Giriyor
        SqlCmend.Parameters.Add("@Cari_Grup", SqlDbType.VarChar, 50).Value = ""
        SqlCmend.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = ""
        ' Every save from this screen writes 0 here, whatever e-invoice status the account had
        ' before.
        SqlCmend.Parameters.Add("@E_Fatura", SqlDbType.Bit).Value = 0  '  e fatura mükullef firmalar için   1 e fatura olmayanlar için ise 0  kullanılıyor
        SqlCmend.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = ""


        SqlCmend.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text 'Kullanici Adı
        SqlCmend.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        ' The key text is converted to Int when the command runs. Empty or non-numeric text makes
        ' ExecuteNonQuery fail, and nothing is updated.
        SqlCmend.Parameters.Add("@Primary_Key", SqlDbType.Int).Value = uprimary_Key.Text
        ' This starts as Fat_Txt_CariKod, and the batch replaces it with the code stored under
        ' @Primary_Key before the account row is updated.
        SqlCmend.Parameters.Add("@EskiCari_Kod", SqlDbType.VarChar, 50).Value = Fat_Txt_CariKod.Text
        SqlCmend.CommandType = CommandType.Text
        ' The statement runs synchronously on the UI thread. No rows-affected check is made, so an
        ' unknown key updates nothing without any error.
        SqlCmend.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Cancel only clears and hides the e-invoice number, ETTN, scenario and tag on the form.
    ''' Nothing is written to the database.
    ''' </summary>
    Private Sub BtnIptal_Click(sender As Object, e As EventArgs) Handles BtnIptal.Click
        txtETTN.Clear()
        TxtE_FaturaNo.Clear()

        CBoxSenaryo.Text = ""
        CboxEtiket.Text = ""
        GrpboxEafturaBilgileri.Visible = False
    End Sub

End Class
