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
        ' An error rolls the whole batch back. Only what the invoice panel shows is written: phone,
        ' e-mail, terms, limit, lock, group and e-invoice status stay as stored.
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
             "   ,[Sirket_Kodu] = @SirketKodu" &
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

        ' The branch code from the login form fills Sirket_Kodu on the account and limits every
        ' related-table update to that branch.
        SqlCmend.Parameters.Add("@Sirketkodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text 'Kullanicinin Sube kodu Giriyor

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
