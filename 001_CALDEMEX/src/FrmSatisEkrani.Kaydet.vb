' Saves a finished quick sale to the database, resets the screen for the next sale and drives the
' invoice customer panels. SatisiKaydet runs in a fixed order: stock movements, then cash rows for
' each paid payment line, then SATISLARI_KAYDET_1, then the screen reset. The invoice button
' clears the customer fields, loads the default customer's ID number and opens the customer panel.
' The quick customer button updates or inserts the customer depending on yenikayit, takes an
' invoice number and switches to the invoice panel. Every command runs on the shared connection
' baglanti and reads branch and user from FrmGiris.
Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the current sale in stages that depend on one another. Stock and cash rows are
    ''' written first under the sale's current transaction number, and only then is the sale itself
    ''' saved. The screen is cleared only when that save moved the transaction number on.
    ''' </summary>
    Private Sub SatisiKaydet()
        Dim kronometre = Stopwatch.StartNew()
        ' The number is captured before anything is written, so that after SATISLARI_KAYDET_1 it
        ' can be compared with the label to see whether a new number was taken.
        Dim satisislemno As String = toollblislemno.Text
#Region "STOKLARI KAYDETME"

        ' The flag is set back to False at the end of a completed save, so each new sale writes
        ' its stock movements here unless an invoice was created for it.
        If satisfaturasiolusturuldumu = False Then
            'Fatura oluşturulmadıysa HHSF TBLSTOKHAR'a YAZ FATURA KESİLDİYSE BUNU FATFORMDA YAPACAK
            'Cari Ekstresini buna bağlı yazıyordum önceden bu TBLCARISTOKHAR'a yazdığı için

            STOK_HAREKETLERINE_ISLE(TextBox4.Text, TextBox3.Text)
        End If
        kronometre.Stop()
        ' ElapsedMilliseconds is a Long narrowed to Integer here. The timings only go to debug
        ' output and never affect saved data.
        Dim sure As Integer = kronometre.ElapsedMilliseconds
        Debug.WriteLine("Stokları kaydetme süresi : " & sure)
#End Region
#Region "KASAYA KAYDETME"
        Dim kronometre2 = Stopwatch.StartNew()

        Dim komut As String
        Dim kur As Double
        ' Reads rate column Tur_1 for the currency chosen in CboxDovizTuru and the login branch
        ' into kur. That rate is written to every cash-register row below. Single quotes are
        ' doubled so the values stay inside the SQL string literals.
        dbldeger_al("SELECT Tur_1 FROM TBLDOVKUR WHERE Sembol='" & Replace(CboxDovizTuru.Text, "'", "''") & "' and Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Tur_1", "0", kur)
        Dim kasakodu As String = ""
        strdeger_al("SELECT Kasa_Kodu FROM TBLDOVKUR WHERE Sembol='" & Replace(CboxDovizTuru.Text, "'", "''") & "' and Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Kasa_Kodu", "", kasakodu)
        Dim kasaadi As String = ""
        ' Uses kasakodu from the previous lookup, so these two reads must stay in this order.
        strdeger_al("SELECT Kasa_Adi FROM TBLKASA WHERE Kasa_kodu='" & Replace(kasakodu, "'", "''") & "' and Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Kasa_Adi", "", kasaadi)
        Dim vardiyano As String
        ' Picks the shift marked Focus='TRUE' for the quick-sale module of this branch. The result
        ' goes into Vardiya_No of each cash-register row.
        strdeger_al("SELECT Vardiya_No FROM TBLVARD WHERE Focus='TRUE' AND Modul='HIZLI SATIS' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Vardiya_No", "Vardiya No Bulunamadı.....", vardiyano)

        ' The loop stops one row short of the end, so the grid's last row is never written. With 3
        ' rows, t takes 0 and 1. With 0 or 1 rows, nothing is written.
        For t As Integer = 0 To DataGridOdemeler.RowCount - 2

            ' Rows with no payment type or with "Veresiye" write nothing here. Every other row
            ' writes one TBLKASAISL row and one TBLNAKIT row, in that order.
            If DataGridOdemeler.Item("Fis_Turu", t).Value <> Nothing And DataGridOdemeler.Item("Fis_Turu", t).Value <> "Veresiye" Then
                '********************************************TBLKASAISL İÇİN******************************************* 

                komut = "INSERT INTO [TBLKASAISL]            ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]   ,[Kur]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[Vardiya_No]  ,[F]  ,[Fat_IslemNo]  ,[Kullanici]  ,[KayitTarihi])   VALUES         (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar        ,@Kur       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@Vardiya_No   ,@F   ,@Fat_IslemNo   ,@Kullanici    ,@KayitTarihi)  "
                Dim cmd4 As New SqlClient.SqlCommand(komut, baglanti)
                ' The string is converted to DateTime, so Tarih keeps seconds but no fractions.
                ' KayitTarihi below gets the full Now.
                cmd4.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
                cmd4.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = toollblislemno.Text
                cmd4.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = TextBox7.Text
                cmd4.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = "HIZLI SATIS FISI"
                ' The description text is the same for every payment type. The type itself is
                ' stored only in TBLNAKIT's Fis_Turu.
                cmd4.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox7.Text & " Nolu Hızlı Satıs Fisi Odemesi Nakit"
                cmd4.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
                cmd4.Parameters.Add("@Borc", SqlDbType.Money).Value = DataGridOdemeler.Item("Alacak", t).Value
                cmd4.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
                cmd4.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
                cmd4.Parameters.Add("@Kur", SqlDbType.Money).Value = kur
                cmd4.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = ""
                ' An empty cell stores an empty string rather than NULL. The same rule is repeated
                ' for Kasa_Adi and again for the TBLNAKIT row.
                If DataGridOdemeler.Item("Kasa_Kodu", t).Value = Nothing Then
                    cmd4.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    cmd4.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = DataGridOdemeler.Item("Kasa_Kodu", t).Value
                End If
                If DataGridOdemeler.Item("Kasa_Adi", t).Value = Nothing Then
                    cmd4.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""
                Else
                    cmd4.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = DataGridOdemeler.Item("Kasa_Adi", t).Value
                End If
                cmd4.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                cmd4.Parameters.Add("@Vardiya_No", SqlDbType.VarChar, 50).Value = vardiyano
                cmd4.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                ' For a String, VB treats "" as equal to Nothing, so both an unset and an empty
                ' invoice number store NULL.
                If fatislemno = Nothing Then
                    cmd4.Parameters.Add("@Fat_IslemNo", SqlDbType.VarChar, 50).Value = DBNull.Value
                Else
                    cmd4.Parameters.Add("@Fat_IslemNo", SqlDbType.VarChar, 50).Value = fatislemno
                End If
                cmd4.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                cmd4.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                cmd4.CommandType = CommandType.Text
                cmd4.ExecuteNonQuery()

                ' The cash row records the same payment from the other side: the amount is in
                ' Alacak and Borc is 0. Customer code and name come from the boxes that still hold
                ' the current customer.
                komut = "INSERT INTO [TBLNAKIT] ([Tarih],[Fis_Turu],[IslemNo],[Fis_No],[Cari_Kodu],[Cari_Adi],[Aciklama],[Doviz],[Borc],[Alacak],[Dovizli_Borc],[Dovizli_Alacak],[Ozel_Hareket_Kodu] ,[Makbuz_No],[Kur_Farkı_Doviz_Turu],[Kdv_Oranı],[Kdv_Tutari],[Saat],[Banka_Kodu],[Banka_Adi],[Tutar],[Batch_No],[Onay_No],[Sirket_Kodu],[Kasa_Kodu],[Kasa_Adi],[F]) VALUES ( @Tarih, @Fis_Turu, @IslemNo,@Fis_No, @Cari_Kodu, @Cari_Adi, @Aciklama, @Doviz, @Borc, @Alacak, @Dovizli_Borc, @Dovizli_Alacak, @Ozel_Hareket_Kodu, @Makbuz_No, @Kur_Farkı_Doviz_Turu, @Kdv_Oranı, @Kdv_Tutari, @Saat, @Banka_Kodu, @Banka_Adi, @Tutar, @Batch_No, @Onay_No, @Sirket_Kodu, @Kasa_Kodu, @Kasa_Adi,@F)"
                Dim cmd As New SqlClient.SqlCommand(komut, baglanti)
                cmd.CommandType = CommandType.Text
                ' Only the date is kept here, at midnight, while the cash-register row above keeps
                ' the time of day.
                cmd.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(Now.Date, "yyyy-MM-dd")
                ' The payment type from the grid is stored only in this table, which lets the
                ' types be told apart later.
                cmd.Parameters.Add("@Fis_Turu", SqlDbType.VarChar, 50).Value = DataGridOdemeler.Item("Fis_Turu", t).Value
                cmd.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = toollblislemno.Text
                cmd.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TextBox7.Text
                cmd.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text
                cmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = TextBox3.Text
                cmd.Parameters.Add("@Aciklama", SqlDbType.VarChar, 500).Value = TextBox7.Text & " Nolu Hızlı Satış Fişi"
                cmd.Parameters.Add("@Doviz", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                ' This is the same grid amount that went into Borc of the TBLKASAISL row, so the
                ' two rows for a payment line always carry equal amounts.
                cmd.Parameters.Add("@Alacak", SqlDbType.Money).Value = DataGridOdemeler.Item("Alacak", t).Value
                cmd.Parameters.Add("@Dovizli_Borc", SqlDbType.Money).Value = 0
                cmd.Parameters.Add("@Dovizli_Alacak", SqlDbType.Money).Value = 0
                cmd.Parameters.Add("@Ozel_Hareket_Kodu", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Makbuz_No", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Kur_Farkı_Doviz_Turu", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Kdv_Oranı", SqlDbType.TinyInt).Value = 0
                cmd.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = 0
                cmd.Parameters.Add("@Saat", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Banka_Kodu", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Banka_Adi", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
                cmd.Parameters.Add("@Batch_No", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Onay_No", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                If DataGridOdemeler.Item("Kasa_Kodu", t).Value = Nothing Then
                    cmd.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    cmd.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = DataGridOdemeler.Item("Kasa_Kodu", t).Value
                End If
                If DataGridOdemeler.Item("Kasa_Adi", t).Value = Nothing Then
                    cmd.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""
                Else
                    cmd.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = DataGridOdemeler.Item("Kasa_Adi", t).Value
                End If
                cmd.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                cmd.ExecuteNonQuery()
            End If
        Next
        kronometre2.Stop()
        Dim sure2 As Integer = kronometre2.ElapsedMilliseconds
        Debug.WriteLine("Kasaya kaydetme süresi : " & sure2)
#End Region
        ' The current customer is passed before the boxes are reset to the default customer below.
        ' SATISLARI_KAYDET_1 takes a new transaction number only once the sale is written. When it
        ' refuses the customer, the stock and cash rows of this number are voided and the items stay
        ' on the screen.
        SATISLARI_KAYDET_1(TextBox4.Text, TextBox3.Text)
        ' Exit Sub skips every reset below. The sale grid, the customer and
        ' satisfaturasiolusturuldumu all keep their values for a retry.
        If toollblislemno.Text = satisislemno Then Kaldir(satisislemno) : Exit Sub
        DataGridSatis.Rows.Clear()
        ' Called after the rows are cleared, so the totals are computed from an empty grid.
        Satirtoplamal_Satis1()
        ' FormatNumber uses the current culture, so this shows 0 with two decimals and the local
        ' separator.
        TextBox16.Text = FormatNumber(0, 2)

        ' The customer display is refreshed only when that form is open. It is refreshed after the
        ' grid is emptied, so it receives the cleared sale.
        If Application.OpenForms.OfType(Of FrmMusteriEkrani)().Any Then
            MusteriEkraninaYolla()
        End If
        ' The default customer is restored only now because the cash rows and SATISLARI_KAYDET_1
        ' above needed the customer of the sale just saved.
        TextBox4.Text = sabitcarikod
        TextBox3.Text = sabitcariadi
        ' Columns are removed as well as rows, so the rate grid is rebuilt from nothing for the
        ' next sale.
        DataGridKurlar.Rows.Clear()
        DataGridKurlar.Columns.Clear()
        PanelOdeme.Visible = 0
        ' With no currency item nothing is selected, as index 0 would throw.
        If CboxDovizTuru.Items.Count > 0 Then CboxDovizTuru.SelectedIndex = 0
        PanelOdeme.Visible = False
        SplitContainer1.Visible = True
        SplitContainer3.Visible = True
        ' Resetting the flag makes the next sale write its own stock movements again.
        satisfaturasiolusturuldumu = False
        TxtBarkod.Focus()
    End Sub
#Region "FATURA OLUŞTUR"
    ''' <summary>
    ''' Prepares the customer entry panel for an invoice and starts a customer lookup at once.
    ''' </summary>
    Private Sub BtnFatura_Click(sender As Object, e As EventArgs) Handles BtnFatura.Click
        'ÖNCE FATIRA TEMİZLİĞİ YAP
        uprimary_Key.Clear()
        Fat_Txt_VergiDairesi.Clear()
        Fat_Txt_CariKod.Clear()
        Fat_Txt_CariAdi.Clear()
        Fat_Txt_Ad.Clear()
        Fat_Txt_Soyad.Clear()
        Fat_Txt_Adres.Clear()
        Fat_Txt_Il.Clear()
        Fat_Txt_Ilce.Clear()
        Fat_Txt_PostaKodu.Clear()

        ' The lookup uses the default customer sabitcarikod, not the customer in TextBox4. The
        ' personal and tax numbers are joined into one value for the ID box.
        strdeger_al("SELECT TC_Kimlik_No+''+Vergi_Kimlik_No as vkn FROM TBLCARI WHERE Cari_Kod='" & Replace(sabitcarikod, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "vkn", "", Fat_TxtVKNTCKN.Text)
        SplitContainer5.Visible = False
        GrpBoxMusteriBilgileri.Dock = DockStyle.Fill
        GrpBoxMusteriBilgileri.Visible = True
        Fat_TxtVKNTCKN.Focus()
        ' Calls the query handler directly, with 0 as the sender and the click's event args, so
        ' the lookup runs on the number just loaded.
        Fat_Btn_Sorgula_Click(0, e)
    End Sub
#End Region
#Region "HIZLI CARI KAYDET"
    ''' <summary>
    ''' The two blocks differ only in calling Guncelle or Kaydet. Exactly one of them runs, and both
    ''' then take an invoice number and switch from the customer panel to the invoice panel.
    ''' </summary>
    Private Sub BtnHizliCariKaydet_Click(sender As Object, e As EventArgs) Handles BtnHizliCariKaydet.Click
        Dim eftnumara As String = ""
        If yenikayit = False Then
            Guncelle()
            'BURADA VERİTABANINDA YENİ NUMARAYI GÜNCELLE..
            If efaturamodulaktif Then
                If Trim(CBoxSenaryo.Text) = "EARSIVFATURA" Then
                    ' E-archive and e-invoice numbers come from separate generators. Both get
                    ' today's date with the time part set to zeros, plus the device serial
                    ' Okc_Inpos.serialNo.
                    eftnumara = EarsivNo_Olustur(Now.ToString("dd.MM.yyyy 00:00:00.000"), Okc_Inpos.serialNo)
                Else
                    eftnumara = EFaturaNo_Olustur(Now.ToString("dd.MM.yyyy 00:00:00.000"), Okc_Inpos.serialNo)
                End If
                TxtE_FaturaNo.Text = eftnumara
            Else
                ' Numara_Getir fills the four parts of the next invoice number, and Numara_Kaydet
                ' stores them back before the number is shown.
                Numara_Getir("SATIS FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                Numara_Kaydet(seri, kod1, ayrac, kod2, "SATIS FATURA NO", FrmGiris.txtsubekodu.Text)
                ' The parts are joined with no separator of their own: seri "A", kod1 "1", ayrac
                ' "-" and kod2 "25" give "A1-25".
                TxtE_FaturaNo.Text = seri + kod1 + ayrac + kod2
            End If
            ' The invoice panel is filled and shown before the customer panel is hidden, so one of
            ' them is always visible.
            GrpboxEafturaBilgileri.Visible = True
            SplitContainer5.Dock = DockStyle.Fill
            SplitContainer5.Visible = True
            GrpBoxMusteriBilgileri.Visible = False
        End If
        If yenikayit = True Then
            Kaydet()
            If efaturamodulaktif Then
                If Trim(CBoxSenaryo.Text) = "EARSIVFATURA" Then
                    eftnumara = EarsivNo_Olustur(Now.ToString("dd.MM.yyyy 00:00:00.000"), Okc_Inpos.serialNo)
                Else
                    eftnumara = EFaturaNo_Olustur(Now.ToString("dd.MM.yyyy 00:00:00.000"), Okc_Inpos.serialNo)
                End If
                TxtE_FaturaNo.Text = eftnumara
            Else
                Numara_Getir("SATIS FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                Numara_Kaydet(seri, kod1, ayrac, kod2, "SATIS FATURA NO", FrmGiris.txtsubekodu.Text)
                TxtE_FaturaNo.Text = seri + kod1 + ayrac + kod2
            End If
            GrpboxEafturaBilgileri.Visible = True
            SplitContainer5.Dock = DockStyle.Fill
            SplitContainer5.Visible = True
            GrpBoxMusteriBilgileri.Visible = False
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Inserts a new customer from the invoice customer fields. The fields the panel does not
    ''' collect get fixed defaults: type buyer, price list 1, no limit, no discount and no lock.
    ''' </summary>
    Public Sub Kaydet()
        Dim komut As String = " INSERT INTO [TBLCARI] " & " ([Cari_Kod] " & " ,[Cari_Adi] " & " ,[Adres] " & " ,[Ulke_Kodu] " & " ,[Ulke] " & " ,[Il_Kodu] " & " ,[Il] " & " ,[Ilce_Kodu] " & " ,[Ilce] " & " ,[Posta_Kodu] " & " ,[Sahis_Sirketi] " & " ,[Ad] " & " ,[Soyad] " & " ,[Vergi_Dairesi] " & " ,[TC_Kimlik_No] " & " ,[Vergi_Kimlik_No] " & " ,[Telefon1] " & " ,[Telefon1_Dahili] " & " ,[Telefon2] " & " ,[Telefon2_Dahili] " & " ,[Cep_Telefonu] " & " ,[Fax] " & " ,[Fax_Dahili] " & " ,[Ilgili_Kisi] " & " ,[E_Posta] " & " ,[Web_Sayfa] " & " ,[Cari_Tipi] " & " ,[Plasiyer_Kodu] " & " ,[Plasiyer_Adi] " & " ,[Mutabakat_Tarihi] " & " ,[Vade_Gunu] " & " ,[Iskonto_Orani] " & " ,[Fiyat_Turu] " & " ,[Hesap_Limiti] " & " ,[Kilit] " & " ,[Resim] " & " ,[Aciklama] " & " ,[Sirket_Kodu] " & " ,[Cari_Grup] " & " ,[Senaryo] " & " ,[E_Fatura] " & " ,[TIG_Kodu] " & " ,[Kullanici] " & " ,[KayitTarihi]) " & " VALUES " & " (@Cari_Kod " & " ,@Cari_Adi " & " ,@Adres " & " ,@Ulke_Kodu " & " ,@Ulke " & " ,@Il_Kodu " & " ,@Il " & " ,@Ilce_Kodu " & " ,@Ilce " & " ,@Posta_Kodu " & " ,@Sahis_Sirketi " & " ,@Ad " & " ,@Soyad " & " ,@Vergi_Dairesi " & " ,@TC_Kimlik_No " & " ,@Vergi_Kimlik_No " & " ,@Telefon1 " & " ,@Telefon1_Dahili " & " ,@Telefon2 " & " ,@Telefon2_Dahili " & " ,@Cep_Telefonu " & " ,@Fax " & " ,@Fax_Dahili " & " ,@Ilgili_Kisi " & " ,@E_Posta " & " ,@Web_Sayfa " & " ,@Cari_Tipi " & " ,@Plasiyer_Kodu " & " ,@Plasiyer_Adi " & " ,@Mutabakat_Tarihi " & " ,@Vade_Gunu " & " ,@Iskonto_Orani " & " ,@Fiyat_Turu " & " ,@Hesap_Limiti " & " ,@Kilit " & " ,@Resim " & " ,@Aciklama " & " ,@Sirket_Kodu " & " ,@Cari_Grup " & " ,@Senaryo " & " ,@E_Fatura " & " ,@TIG_Kodu " & " ,@Kullanici " & " ,@KayitTarihi)"
        Dim cmd As New SqlClient.SqlCommand(komut, baglanti)
        cmd.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = Fat_Txt_CariKod.Text
        cmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 500).Value = Fat_Txt_CariAdi.Text
        cmd.Parameters.Add("@Adres", SqlDbType.VarChar, 500).Value = Fat_Txt_Adres.Text
        ' The country code and name are fixed, so every customer saved here gets the same country.
        cmd.Parameters.Add("@Ulke_Kodu", SqlDbType.VarChar, 50).Value = "52"
        cmd.Parameters.Add("@Ulke", SqlDbType.VarChar, 50).Value = "Türkiye"
        cmd.Parameters.Add("@Il_Kodu", SqlDbType.VarChar, 50).Value = ""
        cmd.Parameters.Add("@Il", SqlDbType.VarChar, 50).Value = Fat_Txt_Il.Text
        cmd.Parameters.Add("@Ilce_Kodu", SqlDbType.VarChar, 50).Value = ""
        cmd.Parameters.Add("@Ilce", SqlDbType.VarChar, 50).Value = Fat_Txt_Ilce.Text
        cmd.Parameters.Add("@Posta_Kodu", SqlDbType.VarChar, 50).Value = Fat_Txt_PostaKodu.Text
        ' An 11-character number marks the customer as a person. Every other length, including 10,
        ' stores 0.
        If Fat_TxtVKNTCKN.TextLength = 11 Then
            cmd.Parameters.Add("@Sahis_Sirketi", SqlDbType.Bit).Value = 1
        Else
            cmd.Parameters.Add("@Sahis_Sirketi", SqlDbType.Bit).Value = 0
        End If
        cmd.Parameters.Add("@Ad", SqlDbType.VarChar, 50).Value = Fat_Txt_Ad.Text
        cmd.Parameters.Add("@Soyad", SqlDbType.VarChar, 50).Value = Fat_Txt_Soyad.Text
        cmd.Parameters.Add("@Vergi_Dairesi", SqlDbType.VarChar, 50).Value = Fat_Txt_VergiDairesi.Text
        ' Only a 10-digit number is stored as a tax number. In that case the personal-ID column
        ' gets 0. A length other than 10 or 11 stores 0 in both columns.
        If Fat_TxtVKNTCKN.TextLength = 10 Then
            cmd.Parameters.Add("@Vergi_Kimlik_No", SqlDbType.VarChar, 10).Value = Fat_TxtVKNTCKN.Text
            ' The Integer 0 is sent through a VarChar parameter, so the unused ID column holds the
            ' text "0".
            cmd.Parameters.Add("@TC_Kimlik_No", SqlDbType.VarChar, 11).Value = 0
        End If
        If Fat_TxtVKNTCKN.TextLength = 11 Then
            cmd.Parameters.Add("@TC_Kimlik_No", SqlDbType.VarChar, 11).Value = Fat_TxtVKNTCKN.Text
            cmd.Parameters.Add("@Vergi_Kimlik_No", SqlDbType.VarChar, 10).Value = 0
        End If
        If Fat_TxtVKNTCKN.TextLength <> 10 And Fat_TxtVKNTCKN.TextLength <> 11 Then
            cmd.Parameters.Add("@TC_Kimlik_No", SqlDbType.VarChar, 11).Value = 0
            cmd.Parameters.Add("@Vergi_Kimlik_No", SqlDbType.VarChar, 10).Value = 0
        End If
        cmd.Parameters.Add("@Telefon1", SqlDbType.VarChar, 50).Value = " "
        cmd.Parameters.Add("@Telefon1_Dahili", SqlDbType.VarChar, 50).Value = ""
        cmd.Parameters.Add("@Telefon2", SqlDbType.VarChar, 50).Value = ""
        cmd.Parameters.Add("@Telefon2_Dahili", SqlDbType.VarChar, 50).Value = ""
        cmd.Parameters.Add("@Cep_Telefonu", SqlDbType.VarChar, 50).Value = ""
        cmd.Parameters.Add("@Fax", SqlDbType.VarChar, 50).Value = ""
        cmd.Parameters.Add("@Fax_Dahili", SqlDbType.VarChar, 50).Value = ""
        cmd.Parameters.Add("@Ilgili_Kisi", SqlDbType.VarChar, 50).Value = ""
        cmd.Parameters.Add("@E_Posta", SqlDbType.VarChar, 50).Value = ""
        cmd.Parameters.Add("@Web_Sayfa", SqlDbType.VarChar, 50).Value = ""
        cmd.Parameters.Add("@Cari_Tipi", SqlDbType.VarChar, 50).Value = "Alıcı"
        cmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
        cmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        ' The reconciliation date is set to the last second of the current day.
        cmd.Parameters.Add("@Mutabakat_Tarihi", SqlDbType.DateTime).Value = Format(Now, "yyyy-MM-dd 23:59:59")
        cmd.Parameters.Add("@Vade_Gunu", SqlDbType.Int).Value = 0
        cmd.Parameters.Add("@Iskonto_Orani", SqlDbType.Int).Value = 0
        cmd.Parameters.Add("@Fiyat_Turu", SqlDbType.VarChar, 50).Value = "1-1.Fiyat"
        cmd.Parameters.Add("@Hesap_Limiti", SqlDbType.Money).Value = 0
        cmd.Parameters.Add("@Kilit", SqlDbType.VarChar, 20).Value = "Etkin Degil"
        cmd.Parameters.Add("@Resim", SqlDbType.VarChar, 500).Value = ""
        cmd.Parameters.Add("@Aciklama", SqlDbType.VarChar, 500).Value = ""
        ' The parameter name differs only in letter case from @Sirket_Kodu in the SQL text.
        cmd.Parameters.Add("@Sirket_kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        cmd.Parameters.Add("@Cari_Grup", SqlDbType.VarChar, 50).Value = ""
        cmd.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = ""
        cmd.Parameters.Add("@E_Fatura", SqlDbType.Bit).Value = 0
        cmd.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = ""
        cmd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        cmd.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        cmd.CommandType = CommandType.Text
        ' The insert runs at once on the shared connection, and BtnHizliCariKaydet takes an
        ' invoice number only after it returns.
        cmd.ExecuteNonQuery()
    End Sub
End Class
