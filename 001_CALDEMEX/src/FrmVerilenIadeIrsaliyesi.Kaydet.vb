' Saves the delivery note shown on the form. After checks on the account, the confirmation and the
' carrier data, it replaces any live copy with the same IslemNo. It then inserts a new header row
' in TBL_SGIRSALIYE and one row per eligible grid line in TBL_SDIRSALIYE, all in one client
' transaction on the shared connection baglanti. Only after that commit does it read two TBLSRKT
' settings through IadeIrsSirketAyariOku to decide whether to call the account and stock posting
' routines, and then it stamps the note number onto the linked quote and service records. Branch
' code and user name come from FrmGiris, and the uuid, teklif_no, servis_no and
' eirsaliyemodulaktif values are read from the form's shared state. Rows are versioned by the F
' column: 0 is the live copy and 1 is a replaced one.
Partial Public Class FrmVerilenIadeIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The whole save runs as a chain of early exits. Each failed check shows a message and leaves
    ''' before anything is written, so a row reaches the database only after every check and the Yes
    ''' answer have passed. A failure inside the transaction is rethrown, which also skips the
    ''' postings, the quote and service updates and the closing UI steps.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click
        ' Only the account code is checked here. The name is checked indirectly by the lookup
        ' further down, which needs both code and name to match a TBLCARI row of this branch.
        If Len(txtcarikod.Text) = 0 Then
            MsgBox("Lütfen Cari Seçiniz...", , "Cyletix Yazılım")
            Exit Sub
        End If
        Dim cevap As Integer
        ' The reply is compared with vbYes. Any other answer falls past the End If at the bottom
        ' and leaves without a message or a write.
        cevap = MsgBox("Uyarı : " & vbCr & "Irsaliye Kayıt Edilecektir. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Irsaliye\Verilen Iade Irsaliyesi", 36 + 16384, "© Cyletix Yazılım")
        If cevap = vbYes Then
            ' With the flag on, all four driver and vehicle fields are mandatory, and a missing
            ' one stops the save outright. Blank means empty after trimming spaces.
            If eirsaliyemodulaktif = True Then
                If Trim(TxtTasiyiciAd.Text) = "" Or Trim(TxtTasiyiciSoyad.Text) = "" Or Trim(TxtTasiyiciPersonelTCKN.Text) = "" Or Trim(CBoxAracPlaka.Text) = "" Then
                    MsgBox("Uyarı : " & vbCr & "Lütfen Taşıyıcı Araç Bilgilerini Eksiksiz Doldurunuz" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Irsaliye\Verilen Iade Irsaliyesi", 16 + 32 + 16384, "© Cyletix Yazılım")
                    Exit Sub
                End If
            Else
                ' With the flag off the check is softer: the save asks for confirmation only when
                ' the carrier company is incomplete (title or tax number blank) and the driver
                ' data is incomplete too. For example, a filled title and tax number skip all
                ' driver checks. A blank title with a complete driver and plate passes without a
                ' question.
                If (Trim(TxtTasiyiciUnvan.Text) = "") Or Trim(TxtTasiyiciVKNTCKN.Text) = "" Then
                    If Trim(TxtTasiyiciAd.Text) = "" Or Trim(TxtTasiyiciSoyad.Text) = "" Or Trim(TxtTasiyiciPersonelTCKN.Text) = "" Or Trim(CBoxAracPlaka.Text) = "" Then
                        Dim cevap3 As Integer
                        ' A No answer here ends the save. Yes falls through the empty branch and
                        ' continues with the carrier fields left as they are.
                        cevap3 = MsgBox("Uyarı : " & vbCr & "Taşıyıcı Araç Bilgilerini ya da Taşıyıcı Firma Bilgilerini Girilmemiştir. Yine De Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Irsaliye\Satıs Irsaliyesi", 36 + 16 + 16384, "© Cyletix Yazılım")
                        If cevap3 = vbYes Then

                        Else
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Re-saving an IslemNo replaces the earlier save. If the header already has a live row
            ' (F=0), the header, its lines, and the matching account and stock movements are set
            ' to F=1 before new rows are inserted below. Account and stock rows are flagged only
            ' when the TBLSRKT settings read at the posting step are 1. The GETDATE call is split
            ' over two string pieces but joins into GETDATE(). This batch and the header and line
            ' inserts share one transaction; the later steps are separate commands.
            Dim sorgu As String = "SET XACT_ABORT ON declare @sayi as int" & vbCr & "BEGIN TRAN " & vbCr & "set @sayi=(select count(IslemNo) from TBL_SGIRSALIYE where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " & vbCr & "if @sayi>0 begin" & vbCr & "  UPDATE TBL_SGIRSALIYE SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0  AND Sirket_Kodu=@Sirket_Kodu  " _
                & " UPDATE TBL_SDIRSALIYE SET F='1' WHERE IslemNo=@IslemNo AND F=0  AND Sirket_Kodu=@Sirket_Kodu  " _
                & "declare @izin bit " _
                & " select @izin=(select Ch_Irs_Degeri from TBLSRKT where Sirket_Kodu=@Sirket_Kodu) " _
                & " UPDATE TBLCARIHAR SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() " _
                & " WHERE IslemNo=@IslemNo AND F=0  AND @izin=1 AND Sirket_Kodu=@Sirket_Kodu " _
                & " select @izin=(select IrsKalemleriDahil from TBLSRKT where Sirket_Kodu=@Sirket_Kodu) " _
                & " UPDATE TBLSTHARK SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE" _
                & "() WHERE IslemNo=@IslemNo AND F=0  AND @izin=1 AND Sirket_Kodu=@Sirket_Kodu " _
                & " " & vbCr & " END COMMIT TRAN"

            ' The replace batch is only prepared here. It runs later inside the client
            ' transaction, after the account lock check has passed, so a locked or missing account
            ' never flags the earlier version.
            Dim komut As New SqlClient.SqlCommand(sorgu, baglanti)
            komut.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            komut.Parameters.AddWithValue("@Kullanici", FrmGiris.TxtKullaniciAdi.Text)
            Dim bs3 = New BindingSource
            Dim ds3 = New DataSet
            ' Loads the account that matches code, name and branch into DataGridView7 so that its
            ' Kilit column can be read on the next lines. The grid serves as the holder of this
            ' lookup result.
            Dim sorgu3 As String = "SELECT * FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Cari_Adi=@Cari_Adi And Sirket_Kodu=@Sirket_Kodu"
            Dim komut3 As New SqlClient.SqlCommand(sorgu3, baglanti)
            komut3.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
            komut3.Parameters.AddWithValue("@Cari_Adi", txtcariadi.Text)
            komut3.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim da3 As New SqlClient.SqlDataAdapter(komut3)
            da3.Fill(ds3, "TBLCARI")
            bs3.DataSource = ds3.Tables("TBLCARI")
            DataGridView7.DataSource = bs3
            DataGridView7.Refresh()
            Try
                ' Only the first returned row is checked. When the lookup returns no row, reading
                ' row 0 raises ArgumentOutOfRangeException, which the Catch turns into a prompt to
                ' pick an account.
                If DataGridView7.Item("Kilit", 0).Value = "Etkin" Then
                    Dim cevaplama As Integer
                    cevaplama = MsgBox("Uyarı : " & vbCr & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Irsaliye\Satış Irsaliyesi", 64 + 16384, "© Cyletix Yazılım")
                    ' Clearing code and name forces a new selection. A retry with the fields still
                    ' empty stops at the first check of this method.
                    txtcarikod.Text = ""
                    txtcariadi.Text = ""
                    Exit Sub
                End If
            Catch ex As ArgumentOutOfRangeException
                Dim cevaplama As Integer
                cevaplama = MsgBox("Uyarı : " & vbCr & "Hata Oluştu.Lütfen Cari Seçiniz" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Irsaliye\Satış Irsaliyesi", 64 + 16384, "© Cyletix Yazılım")
                Exit Sub
            End Try
            ' BeginTransaction needs baglanti to be open already. Once the connection has a
            ' pending local transaction, SqlClient rejects any command on it whose Transaction
            ' property is not set, which is why the batch and every insert below are given tran
            ' before they run.
            Dim tran As SqlClient.SqlTransaction = baglanti.BeginTransaction()
            Try
            komut.Transaction = tran
            ' The batch's own BEGIN TRAN and COMMIT nest inside the client transaction, so its
            ' COMMIT only lowers the nesting count, and nothing is final until tran.Commit after
            ' the line inserts. With XACT_ABORT ON, a runtime error in the batch rolls back the
            ' whole transaction.
            komut.ExecuteNonQuery()
            ' Inserts the new live header. The column list and the VALUES list are matched by
            ' position, so a column added to one must be added at the same place in the other and
            ' given a parameter below.
            Dim sorgu4 As String = "INSERT INTO [TBL_SGIRSALIYE] ([Irsaliye_Turu] " _
                & ",[IslemNo] " _
                & ",[Irsaliye_No] " _
                & ",[D_Tarih] " _
                & ",[F_Sevk_Tarihi] " _
                & ",[Zaman] " _
                & ",[Cari_Kodu] " _
                & ",[Cari_Adi] " _
                & ",[Matbu_No] " _
                & ",[Matbu_Tarihi] " _
                & ",[Odemeler] " _
                & ",[Ticari_Islem_G] " _
                & ",[T_Masraf] " _
                & ",[T_Indirim] " _
                & ",[T_Tutar] " _
                & ",[T_Ek_Vergiler] " _
                & ",[T_Kdv] " _
                & ",[T_Tevkifat] " _
                & ",[Net_Tutar] " _
                & ",[Plasiyer_Kodu] " _
                & ",[Plasiyer_Adi]  " _
                & ",[Irsaliye_Durum_Kodu]  " _
                & ",[Irsaliye_Durum_Aciklamasi]  " _
                & ",[Irsaliye_Durum_Aciklamasi_Detay]  " _
                & ",[Zarf_No]  " _
                & ",[Zarf_Tarihi]  " _
                & ",[Irsaliye_Cevap_Kodu]  " _
                & ",[Irsaliye_Cevap_Aciklamasi]  " _
                & ",[Irsaliye_Cevap_Tarihi]  " _
                & ",[Iptal]  " _
                & ",[Senaryo]   " _
                & ",[UUID]   " _
                & ",[Irsaliye_Tipi]  " _
                & ",[Etiket]  " _
                & ",[TeslimAlanAdSoyad]            ,[Sevk_Cari_Kodu] " & vbCr &
                         "           ,[Sevk_Cari_Adi] " & vbCr &
                         "           ,[Odeme_Tipi] " & vbCr &
                         "           ,[Aciklama] " & vbCr &
                         "           ,[Duzenleyen_AdSoyad] " & vbCr &
                         "           ,[Arac_Plaka] " & vbCr &
                         "           ,[Ad] " & vbCr &
                         "           ,[Soyad] " & vbCr &
                         "           ,[TCKN_VKN] " & vbCr &
                         "           ,[Notlar1] " & vbCr &
                         "           ,[Notlar2] " & vbCr &
                         "           ,[Notlar3] " & vbCr &
                         "           ,[Notlar4] " & vbCr &
                         "           ,[Tasima_Tarihi] " & vbCr &
                         "           ,[Tasiyici_Unvan] " & vbCr &
                         "           ,[Tasiyici_VKN_TCKN] " & vbCr &
                         ",[Sirket_Kodu] ,[F]  ,[Kullanici]  ,[KayitTarihi])  VALUES (@Irsaliye_Turu  ,@IslemNo  ,@Irsaliye_No  ,@D_Tarih  ,@F_Sevk_Tarihi " _
                         & ",@Zaman  ,@Cari_Kodu  ,@Cari_Adi  ,@Matbu_No ,@Matbu_Tarihi ,@Odemeler  ,@Ticari_Islem_G  ,@T_Masraf  ,@T_Indirim  ,@T_Tutar  ,@T_Ek_Vergiler  ,@T_Kdv  ,@T_Tevkifat " _
                         & ",@Net_Tutar  ,@Plasiyer_Kodu  ,@Plasiyer_Adi   ,@Irsaliye_Durum_Kodu  ,@Irsaliye_Durum_Aciklamasi  ,@Irsaliye_Durum_Aciklamasi_Detay  ,@Zarf_No  ,@Zarf_Tarihi  ,@Irsaliye_Cevap_Kodu  ," _
                         & "@Irsaliye_Cevap_Aciklamasi  ,@Irsaliye_Cevap_Tarihi  ,@Iptal  ,@Senaryo   ,@UUID   ,@Irsaliye_Tipi  ,@Etiket  ,@TeslimAlanAdSoyad    " &
                         "        ,@Sevk_Cari_Kodu " & vbCr &
                         "           ,@Sevk_Cari_Adi " & vbCr &
                         "           ,@Odeme_Tipi " & vbCr &
                         "           ,@Aciklama " & vbCr &
                         "           ,@Duzenleyen_AdSoyad " & vbCr &
                         "           ,@Arac_Plaka " & vbCr &
                         "           ,@Ad " & vbCr &
                         "           ,@Soyad " & vbCr &
                         "           ,@TCKN_VKN " & vbCr &
                         "           ,@Notlar1 " & vbCr &
                         "           ,@Notlar2 " & vbCr &
                         "           ,@Notlar3 " & vbCr &
                         "           ,@Notlar4 " & vbCr &
                         "           ,@Tasima_Tarihi " & vbCr &
                         "           ,@Tasiyici_Unvan " & vbCr &
                         "           ,@Tasiyici_VKN_TCKN " & vbCr &
                         ",@Sirket_Kodu  ,@F ,@Kullanici  ,@KayitTarihi)  "
            Dim komut4 As New SqlClient.SqlCommand(sorgu4, baglanti)
            ' The Money parameters receive the raw text of the total boxes. The text is converted
            ' when the command runs, and text that cannot be read as a number makes the execute
            ' fail, which rolls back the replace batch with everything else in the transaction.
            komut4.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = TextBox26.Text
            komut4.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            komut4.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
            komut4.Parameters.Add("@D_Tarih", SqlDbType.DateTime).Value = DtDTarih.Value
            komut4.Parameters.Add("@F_Sevk_Tarihi", SqlDbType.DateTime).Value = DtFSTarih.Value
            komut4.Parameters.Add("@Zaman", SqlDbType.VarChar, 50).Value = TextBox2.Text
            komut4.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
            komut4.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
            komut4.Parameters.Add("@Matbu_No", SqlDbType.VarChar, 50).Value = TextBox33.Text
            komut4.Parameters.Add("@Matbu_Tarihi", SqlDbType.DateTime).Value = DateTimePicker3.Value
            komut4.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
            komut4.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text
            komut4.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = TxtToplamMasraf.Text
            komut4.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = TxtToplamIndirim.Text
            komut4.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = TxtToplam.Text
            komut4.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = TxtToplamEkVergiler.Text
            komut4.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TxtToplamKdv.Text
            komut4.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = TxtToplamTevkifat.Text
            komut4.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = TxtNetTutar.Text
            ' For a String, VB treats Nothing and empty text as equal, so an empty salesperson box
            ' stores empty code and name. Otherwise the code comes from SelectedValue and the name
            ' from the visible text.
            If CboxPlasiyer.Text = Nothing Then
                komut4.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                komut4.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
            Else
                komut4.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
                komut4.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
            End If

            ' The status, envelope and reply fields of a new header start empty, with a fixed
            ' placeholder in the two date fields and Iptal false. A fresh save therefore carries
            ' none of the earlier version's status values.
            komut4.Parameters.Add("@Irsaliye_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
            komut4.Parameters.Add("@Irsaliye_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
            komut4.Parameters.Add("@Irsaliye_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
            komut4.Parameters.Add("@Zarf_No", SqlDbType.VarChar, 150).Value = ""
            komut4.Parameters.Add("@Zarf_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
            komut4.Parameters.Add("@Irsaliye_Cevap_Kodu", SqlDbType.VarChar, 50).Value = ""
            komut4.Parameters.Add("@Irsaliye_Cevap_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
            komut4.Parameters.Add("@Irsaliye_Cevap_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
            komut4.Parameters.Add("@Iptal", SqlDbType.Bit).Value = False
            ' Spaces are removed from the scenario name before it is stored, so a selection shown
            ' as "A B" is stored as "AB".
            komut4.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = CBoxSenaryo.Text.Replace(" ", "")
            ' An unset uuid field is stored as empty text rather than passed as a missing value.
            If uuid = Nothing Then
                komut4.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = ""
            Else
                komut4.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = uuid
            End If
            komut4.Parameters.Add("@Irsaliye_Tipi", SqlDbType.VarChar, 50).Value = ComboBox6.Text
            komut4.Parameters.Add("@Etiket", SqlDbType.VarChar, 150).Value = CBoxEtiket.Text
            komut4.Parameters.Add("@TeslimAlanAdSoyad", SqlDbType.VarChar, 150).Value = TxtTeslialanadsoyad.Text
            komut4.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = TextBox27.Text
            komut4.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = TextBox28.Text

            komut4.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
            komut4.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox31.Text
            komut4.Parameters.Add("@Duzenleyen_AdSoyad", SqlDbType.VarChar, 100).Value = TxtIrsaliyeDuzenleyen.Text
            komut4.Parameters.Add("@Arac_Plaka", SqlDbType.VarChar, 50).Value = CBoxAracPlaka.Text
            komut4.Parameters.Add("@Ad", SqlDbType.VarChar, 100).Value = TxtTasiyiciAd.Text
            komut4.Parameters.Add("@Soyad", SqlDbType.VarChar, 100).Value = TxtTasiyiciSoyad.Text
            komut4.Parameters.Add("@TCKN_VKN", SqlDbType.VarChar, 11).Value = TxtTasiyiciPersonelTCKN.Text
            komut4.Parameters.Add("@Notlar1", SqlDbType.VarChar, 500).Value = TxtNot1.Text
            komut4.Parameters.Add("@Notlar2", SqlDbType.VarChar, 500).Value = TxtNot2.Text
            komut4.Parameters.Add("@Notlar3", SqlDbType.VarChar, 500).Value = TxtNot3.Text
            komut4.Parameters.Add("@Notlar4", SqlDbType.VarChar, 500).Value = TxtNot4.Text
            komut4.Parameters.Add("@Tasima_Tarihi", SqlDbType.DateTime).Value = DtTasimaTarihi.Value
            komut4.Parameters.Add("@Tasiyici_Unvan", SqlDbType.VarChar, 250).Value = TxtTasiyiciUnvan.Text
            komut4.Parameters.Add("@Tasiyici_VKN_TCKN", SqlDbType.VarChar, 11).Value = TxtTasiyiciVKNTCKN.Text
            komut4.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            ' F 0 makes this the live copy, which the next save of the same IslemNo finds and
            ' flags as replaced.
            komut4.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            komut4.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            ' KayitTarihi here comes from the client clock through Now, while the replace batch
            ' stamps the flagged rows with the server clock through GETDATE.
            komut4.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
            komut4.CommandType = Data.CommandType.Text
            ' The header insert joins the same transaction as the replace batch, so a failed
            ' insert also undoes the flags set on the old version.
            komut4.Transaction = tran
            komut4.ExecuteNonQuery()
            ' Every grid row is visited, including an empty new-entry row if the grid shows one.
            ' VB gives And precedence over Or, so a row is written when code and name are both
            ' filled, or when both are empty and Tur is Indirim. For example, a row with a code
            ' but no name is skipped, and a nameless discount row is kept. A cell holding Nothing
            ' compares equal to empty text here.
            For k = 0 To DataGridKalemler.RowCount - 1
                If DataGridKalemler.Item("Stok_Kodu", k).Value <> "" And DataGridKalemler.Item("Stok_Adi", k).Value <> "" Or ((DataGridKalemler.Item("Stok_Kodu", k).Value = "" And DataGridKalemler.Item("Stok_Adi", k).Value = "") And DataGridKalemler.Item("Tur", k).Value = "Indirim") Then
                    ' Each line repeats the header's type, IslemNo, note number and dates, and
                    ' later its account. This lets the replace batch find the lines by IslemNo and
                    ' branch together with the header.
                    Dim sorgu5 As String = "INSERT INTO [TBL_SDIRSALIYE]  ([Irsaliye_Turu] ,[IslemNo] ,[Irsaliye_No] ,[D_Tarih] ,[F_Sevk_Tarihi]      ,[Tur]        ,[Barkod_Kodu]" &
"         ,[Stok_Kodu]          ,[Stok_Adi]           ,[Miktar]            ,[Birim]  ,[Birim_Fiyat]  ,[Net_Birim_Fiyat]  ,[Kdv_D_H] ,[Dovizli_Birim_Fiyat]" &
"   ,[Doviz_Turu]    ,[Indirim]     ,[Kdv]      ,[Vergi_Kodu]       ,[Vergi_Orani]   ,[ReasonCode]       ,[Tutar]         ,[Doviz_Tutari]" &
"          ,[Kdv_Tutari]           ,[Vergi_Tutari]            ,[Ozel_Hareket_No]  ,[Teslimat_No]   ,[Cikis_Izleme_No]    ,[Siparis_Fis_No]" &
"     ,[Siparis_Tarihi]      ,[Odeme_Sekli]         ,[Depo_Kodu]          ,[Depo_Adi]  ,[Puan_Miktar]   ,[Puan_Deger]    ,[Sirket_Kodu]" &
"     ,[Stok_Turu]      ,[Indirim_Tutar]       ,[Kdvli_Tutar]        ,[Cari_Kodu]         ,[Cari_Adi]          ,[F],[ID])" &
"  VALUES (@Irsaliye_Turu  ,@IslemNo  ,@Irsaliye_No  ,@D_Tarih  ,@F_Sevk_Tarihi          ,@Tur        ,@Barkod_Kodu       ,@Stok_Kodu" &
"      ,@Stok_Adi     ,@Miktar    ,@Birim   ,@Birim_Fiyat   ,@Net_Birim_Fiyat  ,@Kdv_D_H  ,@Dovizli_Birim_Fiyat ,@Doviz_Turu" &
"         ,@Indirim        ,@Kdv       ,@Vergi_Kodu      ,@Vergi_Orani      ,@ReasonCode     ,@Tutar    ,@Doviz_Tutari   ,@Kdv_Tutari" &
"  ,@Vergi_Tutari ,@Ozel_Hareket_No          ,@Teslimat_No         ,@Cikis_Izleme_No        ,@Siparis_Fis_No       ,@Siparis_Tarihi" &
"      ,@Odeme_Sekli   ,@Depo_Kodu  ,@Depo_Adi ,@Puan_Miktar         ,@Puan_Deger        ,@Sirket_Kodu       ,@Stok_Turu" &
"      ,@Indirim_Tutar     ,@Kdvli_Tutar    ,@Cari_Kodu   ,@Cari_Adi  ,@F,@ID)"
                    ' A new command is built for each written row, and each one is given tran
                    ' before it runs.
                    Dim komut5 As New SqlClient.SqlCommand(sorgu5, baglanti)

                    ' In VB, a Dim without an initializer inside a loop keeps its value from the
                    ' previous pass. So a discount row reuses the GUID of the last item row
                    ' written before it, which ties the discount to the item above it. A discount
                    ' row that comes before any item row gets a GUID of its own.
                    Dim idgen As String
                    If DataGridKalemler.Item("Tur", k).Value <> "Indirim" Then
                        idgen = System.Guid.NewGuid().ToString()
                        komut5.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = idgen
                    Else
                        If idgen Is Nothing Then idgen = System.Guid.NewGuid().ToString()
                        komut5.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = idgen
                    End If
                    komut5.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = TextBox26.Text
                    komut5.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                    komut5.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
                    komut5.Parameters.Add("@D_Tarih", SqlDbType.DateTime).Value = DtDTarih.Value
                    komut5.Parameters.Add("@F_Sevk_Tarihi", SqlDbType.DateTime).Value = DtFSTarih.Value
                    komut5.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Tur", k).Value
                    ' From here most cells follow one pattern. An empty cell is sent as empty text
                    ' for text columns and as 0 for numeric ones, so these parameters never
                    ' receive a missing value.
                    If DataGridKalemler.Item("Barkod_Kodu", k).Value = Nothing Then
                        komut5.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        komut5.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Barkod_Kodu", k).Value
                    End If
                    If DataGridKalemler.Item("Stok_Kodu", k).Value = Nothing Then
                        komut5.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        komut5.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", k).Value
                    End If

                    If DataGridKalemler.Item("Stok_Adi", k).Value = Nothing Then
                        komut5.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = ""
                    Else
                        komut5.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", k).Value
                    End If

                    If DataGridKalemler.Item("Miktar", k).Value = Nothing Then
                        komut5.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0
                    Else
                        komut5.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Miktar", k).Value
                    End If

                    If DataGridKalemler.Item("Birim", k).Value = Nothing Then
                        komut5.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = ""
                    Else
                        komut5.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Birim", k).Value
                    End If

                    If DataGridKalemler.Item("Birim_Fiyat", k).Value = Nothing Then
                        komut5.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = 0
                    Else
                        komut5.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", k).Value
                    End If
                    ' The net unit price is the line net total divided by the quantity. For
                    ' example, NetTutar 150 with Miktar 3 gives 50. A zero or empty NetTutar or
                    ' Miktar stores 0 without dividing.
                    If DataGridKalemler.Item("NetTutar", k).Value = Nothing Or DataGridKalemler.Item("NetTutar", k).Value = 0 Or DataGridKalemler.Item("Miktar", k).Value = Nothing Then
                        komut5.Parameters.Add("@Net_Birim_Fiyat", SqlDbType.Money).Value = 0
                    Else
                        komut5.Parameters.Add("@Net_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("NetTutar", k).Value / DataGridKalemler.Item("Miktar", k).Value
                    End If
                    If DataGridKalemler.Item("Kdv_D_H", k).Value = Nothing Then
                        ' Empty Kdv_D_H, Doviz_Turu, Indirim and Vergi_Orani cells send the number
                        ' 0 into a VarChar parameter, so the stored text is "0", not empty.
                        komut5.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = 0
                    Else
                        komut5.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Kdv_D_H", k).Value
                    End If

                    If DataGridKalemler.Item("Dovizli_Birim_Fiyat", k).Value = Nothing Then
                        komut5.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0
                    Else
                        komut5.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Dovizli_Birim_Fiyat", k).Value
                    End If
                    If DataGridKalemler.Item("Doviz_Turu", k).Value = Nothing Then
                        komut5.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = 0
                    Else
                        komut5.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Doviz_Turu", k).Value
                    End If


                    If DataGridKalemler.Item("Indirim", k).Value = Nothing Then
                        komut5.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0
                    Else
                        komut5.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Indirim", k).Value
                    End If

                    ' Kdv, Tutar and Kdv_Tutari are taken without an empty check, so every written
                    ' row, discount rows included, must hold values in these cells.
                    komut5.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridKalemler.Item("Kdv", k).Value

                    If DataGridKalemler.Item("Vergi_Kodu", k).Value = Nothing Then
                        komut5.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        komut5.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Kodu", k).Value
                    End If
                    If DataGridKalemler.Item("Vergi_Orani", k).Value = Nothing Then
                        komut5.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0
                    Else
                        komut5.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Orani", k).Value
                    End If
                    If DataGridKalemler.Item("ReasonCode", k).Value = Nothing Then
                        komut5.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""
                    Else
                        komut5.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("ReasonCode", k).Value
                    End If

                    komut5.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridKalemler.Item("Tutar", k).Value

                    If DataGridKalemler.Item("Doviz_Tutari", k).Value = Nothing Then
                        komut5.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0
                    Else
                        komut5.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Doviz_Tutari", k).Value
                    End If

                    komut5.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Kdv_Tutari", k).Value
                    If DataGridKalemler.Item("Vergi_Tutari", k).Value = Nothing Then
                        komut5.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0
                    Else
                        komut5.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Vergi_Tutari", k).Value
                    End If


                    If DataGridKalemler.Item("Ozel_Hareket_No", k).Value = Nothing Then
                        komut5.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        komut5.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Ozel_Hareket_No", k).Value
                    End If

                    If DataGridKalemler.Item("Teslimat_No", k).Value = Nothing Then
                        komut5.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        komut5.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Teslimat_No", k).Value
                    End If


                    If DataGridKalemler.Item("Cikis_Izleme_No", k).Value = Nothing Then
                        komut5.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        komut5.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Cikis_Izleme_No", k).Value
                    End If


                    If DataGridKalemler.Item("Siparis_Fis_No", k).Value = Nothing Then
                        komut5.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        komut5.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Siparis_Fis_No", k).Value
                    End If

                    If DataGridKalemler.Item("Siparis_Tarihi", k).Value = Nothing Then
                        ' An empty order date falls back to the document date from DtDTarih.
                        komut5.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DtDTarih.Value
                    Else
                        komut5.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DataGridKalemler.Item("Siparis_Tarihi", k).Value
                    End If

                    If DataGridKalemler.Item("Odeme_Sekli", k).Value = Nothing Then
                        komut5.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = ""
                    Else
                        komut5.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Odeme_Sekli", k).Value
                    End If

                    If DataGridKalemler.Item("Depo_Kodu", k).Value = Nothing Then
                        komut5.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        komut5.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Depo_Kodu", k).Value
                    End If


                    If DataGridKalemler.Item("Depo_Adi", k).Value = Nothing Then
                        komut5.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = ""
                    Else
                        komut5.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Depo_Adi", k).Value
                    End If


                    ' The grid columns Puan and Puan_Degeri feed the table columns Puan_Miktar and
                    ' Puan_Deger. The names differ, so a rename on either side must update this
                    ' mapping.
                    If DataGridKalemler.Item("Puan", k).Value = Nothing Then
                        komut5.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0
                    Else
                        komut5.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Puan", k).Value
                    End If

                    If DataGridKalemler.Item("Puan_Degeri", k).Value = Nothing Then
                        komut5.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0
                    Else
                        komut5.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = DataGridKalemler.Item("Puan_Degeri", k).Value
                    End If
                    komut5.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text

                    ' Stok_Turu, Indirim_Tutar and Kdvli_Tutar are written with fixed empty or
                    ' zero values, whatever the grid holds.
                    komut5.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
                    komut5.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
                    komut5.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
                    komut5.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                    komut5.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                    ' F 0 marks each line live, matching the header, so the replace batch flags
                    ' header and lines together on the next save of this IslemNo.
                    komut5.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                    komut5.CommandType = Data.CommandType.Text
                    komut5.Transaction = tran
                    komut5.ExecuteNonQuery()
                End If
            Next
                ' Commit runs once, after the header and every line are in. A failure on any line
                ' therefore leaves neither the flags on the old version nor any new row.
                tran.Commit()
            Catch
                ' After a server-side rollback, such as one caused by XACT_ABORT, the
                ' SqlTransaction loses its connection, and checking Connection first avoids a
                ' second error from Rollback. Throw then rethrows the original exception, so none
                ' of the steps after this block run.
                If tran.Connection IsNot Nothing Then tran.Rollback()
                Throw
            End Try

            ' The postings run after the commit as separate commands outside the transaction. They
            ' read the same two TBLSRKT settings that the replace batch uses, so one setting
            ' decides both whether old account or stock rows were flagged and whether the matching
            ' posting routine is called. Account posting runs before stock posting.
            Dim ustkontrol As Boolean
            ustkontrol = IadeIrsSirketAyariOku("Ch_Irs_Degeri")
            If ustkontrol = True Then
                Call Irsaliyeyi_Cariye_Isle()

            End If

            ustkontrol = IadeIrsSirketAyariOku("IrsKalemleriDahil")
            If ustkontrol = True Then
                Call STOK_HAREKETLERINE_ISLE()
            End If

            ' Stamps the note number on the quote header and quote lines that match teklif_no in
            ' this branch. Appending empty text turns an unset teklif_no into empty text, so the
            ' parameter always has a value.
            Dim sorgu7 As String = "  UPDATE TBL_SGTEKLIF SET Irsaliye_No=@Irsaliye_No " & "WHERE Teklif_No=@Teklif_No AND Sirket_Kodu=@Sirket_Kodu " _
                & " UPDATE TBL_SDTEKLIF SET Irsaliye_No=@Irsaliye_No " & "WHERE Teklif_No=@Teklif_No AND Sirket_Kodu=@Sirket_Kodu"
            Dim komut7 As New SqlClient.SqlCommand(sorgu7, baglanti)
            komut7.Parameters.AddWithValue("@Irsaliye_No", txtirsaliyeno.Text)
            komut7.Parameters.AddWithValue("@Teklif_No", teklif_no & "")
            komut7.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim veridapter7 As New SqlClient.SqlDataAdapter(komut7)
            komut7.ExecuteNonQuery()
            ' Does the same for the service record whose Fis_No equals servis_no, again turning an
            ' unset number into empty text.
            Dim sorgu8 As String = " UPDATE TBLSRV SET Irsaliye_No=@Irsaliye_No " & "WHERE Fis_No=@Fis_No AND Sirket_Kodu=@Sirket_Kodu "
            Dim komut8 As New SqlClient.SqlCommand(sorgu8, baglanti)
            komut8.Parameters.AddWithValue("@Irsaliye_No", txtirsaliyeno.Text)
            komut8.Parameters.AddWithValue("@Fis_No", servis_no & "")
            komut8.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim veridapter8 As New SqlClient.SqlDataAdapter(komut8)
            komut8.ExecuteNonQuery()
            ' These closing steps run only after a completed save. Dizayn_Ac is called, the save
            ' button is disabled so a second click cannot repeat the save, and YeniLoad is called
            ' on FrmIrsaliyeler.
            Dizayn_Ac()
            BtnKaydet.Enabled = False
            FrmIrsaliyeler.YeniLoad()

        End If
    End Sub

    ''' <summary>
    ''' Reads one setting column of the current branch's TBLSRKT row as a Boolean. The column name
    ''' is joined into the SQL text because SQL parameters cannot name columns, so callers must pass
    ''' a fixed column name, as both calls in this class do.
    ''' </summary>
    Private Function IadeIrsSirketAyariOku(kolon As String) As Boolean
        Using komutAyar As New SqlClient.SqlCommand("select " & kolon & " from TBLSRKT where Sirket_Kodu=@Sirket_Kodu", baglanti)
            komutAyar.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            ' ExecuteScalar returns the first column of the first row, or Nothing when the branch
            ' has no row, and a NULL column comes back as DBNull. Both cases count as False. CBool
            ' turns a true bit or any nonzero number into True.
            Dim deger As Object = komutAyar.ExecuteScalar()
            If deger Is Nothing OrElse IsDBNull(deger) Then
                Return False
            End If
            Return CBool(deger)
        End Using
    End Function

End Class
