' Saves a price-difference invoice from the form. It first checks the form and asks the user to
' confirm. Next it checks either the e-document scenario or the daily e-document limit, then the
' item grid and the customer lock. The database work runs on the shared connection baglanti under
' one SqlTransaction: earlier active rows with the same IslemNo and company code are flagged F=1,
' then one TBL_SGFATURA header and one TBL_SDFATURA row per qualifying grid line are inserted.
' Only after the commit is FATURAYI_CARIYE_ISLE called, the form closed and the pcount, psay and
' cons counters reset. An exception inside the transaction rolls it all back and reaches the
' caller with the form still open.
Imports System.Data.SqlClient

Partial Public Class FrmVerilenFiyatFarkiFaturasi
    Inherits Form

    ''' <summary>
    ''' Saves the price-difference invoice in this order: required fields, user confirmation,
    ''' scenario or e-document limit, grid checks, customer lock, voiding the earlier version,
    ''' header insert, line inserts, account posting, close. The void and the inserts share one
    ''' transaction that is rolled back if any of them throws; the exception is then rethrown.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click

        ' Customer code and invoice number are the only hard requirements, and they are checked
        ' before any prompt or database read. If either text box is empty, Len returns 0, the user
        ' sees a message and the save ends with nothing written.
        If Len(txtcarikod.Text) = 0 Then
            MsgBox("Lütfen Cari Seçiniz...", , "Cyletix Yazılım")
            Exit Sub
        End If
        If Len(txtfaturano.Text) = 0 Then
            MsgBox("Lütfen Fatura No Giriniz...", , "Cyletix Yazılım")
            Exit Sub
        End If

        ' The confirmation shows the executable path and module name. Any result other than Yes
        ' ends the save here, so no limit, grid or lock check runs and nothing is read from or
        ' written to the database.
        Dim bilgi As Integer = MsgBox("Uyarı : " + vbCr + "Fatura Kayıt Edilecektir. Devam Edilsin Mi?" + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Fatura\Verilen Fiyat Farkı Faturası", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

        If bilgi <> vbYes Then Exit Sub

        ' There are two separate paths. If either the e-invoice or the e-archive module flag is
        ' True, only a scenario selection is required. If both flags are False, the daily
        ' e-document limit for this customer is checked instead and no scenario is needed, so
        ' CBoxSenaryo may be stored empty.
        If efaturamodulaktif = True Or earsivmodulaktif = True Then
            If CBoxSenaryo.Text = "" Then
                MsgBox("Lütfen Senaryo Seciniz", , "Senaryo Seçimi Zorunlu")
                CBoxSenaryo.Focus()
                Exit Sub
            End If
        Else
            Dim ebelgelimit As Double
            ' Reads the limit for the logged-in company code, with single quotes doubled so the
            ' code stays one SQL literal. The "-1" argument is the fallback given to the helper,
            ' and the code below treats -1 as meaning no limit is defined.
            dbldeger_al("SELECT Ebelge_Limit FROM TBLSRKT WHERE Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Ebelge_Limit", "-1", ebelgelimit)

            ' A missing limit only shows a critical message and does not stop the save. The
            ' comparison below is then skipped, because it also requires ebelgelimit <> -1.
            If ebelgelimit = -1 Then
                MsgBox("Ebelge Limiti Tanımı Bulunamadı", vbCritical, "Cyletix Yazılım")
            End If
            Dim earsivdakitoplam As Double
            ' Collects into earsivdakitoplam the helper's total for this customer over the whole
            ' invoice day, from 00:00:00.000 to 23:59:59.000 of DtFaturaTarihi, so the time part
            ' of the picker does not narrow the range.
            EarsivLimitiKontrol_Et(txtcarikod.Text, Format(DtFaturaTarihi.Value, "yyyy-MM-dd 00:00:00.000"), Format(DtFaturaTarihi.Value, "yyyy-MM-dd 23:59:59.000"), 0, earsivdakitoplam)
            ' The net total text is converted to a number before the addition. For example, a net
            ' of 3,000 plus 2,500 already recorded that day gives 5,500; with a limit of 5,000 the
            ' user is warned and the save goes on only on Yes. Landing exactly on the limit also
            ' warns, because the test is >=.
            If ebelgelimit <> -1 And TxtNetTutar.Text + earsivdakitoplam >= ebelgelimit Then
                uyari = MsgBox("Uyarı : " + vbCr + FormatNumber(earsivdakitoplam, 2) + vbCr + "Ebelge Limiti Aşılmaktadır. Devam Edilsin Mi?" + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Fatura\Satıs Faturası", vbYesNo + vbCritical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                If uyari = vbYes Then
                Else
                    Exit Sub
                End If
            End If
        End If

        Dim kalemsay As Integer
        ' Each of the three check loops runs only to Rows.Count - 2, leaving out the grid's last
        ' row; with four rows it looks at indices 0 to 2. Rows whose Tur is "Indirim" (discount
        ' rows) are exempt from all three checks.
        For kalemsay = 0 To DataGridKalemler.Rows.Count - 2
            If efaturamodulaktif = True Or earsivmodulaktif = True Then
            End If
            ' Only the first non-discount row with an empty unit prompts. Yes leaves the loop, so
            ' later rows are not checked for a unit; No ends the save before anything is written.
            ' The quantity and unit-price loops below follow the same one-prompt pattern.
            If DataGridKalemler.Item("Birim", kalemsay).Value = "" And DataGridKalemler.Item("Tur", kalemsay).Value <> "Indirim" Then
                uyari = MsgBox("Uyarı : " + vbCr + "Bos Birim Vardır. Devam Edilsin Mi?" + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Fatura\Verilen Fiyat Farkı Faturası", vbYesNo + vbCritical + vbQuestion + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                If uyari = vbYes Then
                    Exit For
                Else
                    Exit Sub
                End If
            End If

        Next
        For kalemsay = 0 To DataGridKalemler.Rows.Count - 2
            ' A quantity equal to "0" on a non-discount row asks once. Answering Yes accepts every
            ' remaining row for this check, and No ends the save.
            If DataGridKalemler.Item("Miktar", kalemsay).Value = "0" And DataGridKalemler.Item("Tur", kalemsay).Value <> "Indirim" Then
                uyari = MsgBox("Uyarı : " + vbCr + "Miktar Girilmemis. Devam Edilsin Mi?" + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Fatura\Verilen Fiyat Farkı Faturası", vbYesNo + vbCritical + vbQuestion + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                If uyari = vbYes Then
                    Exit For
                Else
                    Exit Sub
                End If
            End If
        Next
        For kalemsay = 0 To DataGridKalemler.Rows.Count - 2
            ' A unit price of 0 on a non-discount row gets the same single prompt. A discount row
            ' may carry no unit price without any warning.
            If DataGridKalemler.Item("Birim_Fiyat", kalemsay).Value = 0 And DataGridKalemler.Item("Tur", kalemsay).Value <> "Indirim" Then
                uyari = MsgBox("Uyarı : " + vbCr + "Birim Fiyat Girilmemis. Devam Edilsin Mi?" + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Fatura\Verilen Fiyat Farkı Faturası", vbYesNo + vbCritical + vbQuestion + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                If uyari = vbYes Then
                    Exit For
                Else
                    Exit Sub
                End If
            End If
        Next

        Dim Fatura_Kontrol As String
        ' The void script counts active (F=0) headers with this IslemNo and company code. If there
        ' is at least one, it sets F to 1 on the customer movements, header, detail lines, stock
        ' movements and cash transactions with that number, and stamps user and server time on all
        ' but the detail table. The detail update has no F=0 condition, so it flags every detail
        ' row with that number. For a new invoice the count is 0 and nothing changes.
        Fatura_Kontrol = "declare @sayi as int" + vbCr +
        "BEGIN TRAN " + vbCr +
        "set @sayi=(select count(IslemNo) from tbl_sgfatura where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " + vbCr +
        "if @sayi>0 begin" + vbCr +
        " UPDATE TBLCARIHAR     SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " +
        " UPDATE TBL_SGFATURA   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " +
        " UPDATE TBL_SDFATURA   SET F='1' WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu " +
        " UPDATE TBLSTHARK      SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " +
        " UPDATE TBLKASAISL     SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu" + vbCr +
        " END" & " COMMIT TRAN"

        ' The script's own BEGIN TRAN and COMMIT nest inside kayit_tran once the command is bound
        ' to it. In SQL Server an inner COMMIT does not make the work permanent, so the outer
        ' rollback still undoes the void.
        Dim deletemaster_cmd As New SqlCommand(Fatura_Kontrol, baglanti)
        ' TxtIslemNo.Text is the key that links this save to any earlier version. The same value
        ' goes into the header and every line below, so the next save of this invoice finds and
        ' voids them.
        deletemaster_cmd.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        deletemaster_cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        deletemaster_cmd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        ' The void itself runs after the customer lock check, inside the save transaction.


        Dim Cari_Kilit As String = ""
        ' Reads the customer's Kilit value for this code and company, again with doubled quotes.
        ' "" is the fallback when no value comes back, and it drives the last branch below.
        strdeger_al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod='" & txtcarikod.Text.Replace("'", "''") & "' And Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Kilit", "", Cari_Kilit)
        ' There are three outcomes. "Etkin" blocks the save and clears the customer code and name,
        ' so the user must pick a customer again. Any other non-empty value lets the save
        ' continue. An empty result only shows a warning, and the save continues as well.
        If Cari_Kilit <> "" Then
            If Cari_Kilit = "Etkin" Then
                MsgBox("Uyarı : " + vbCr + "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Fatura\Verilen Fiyat Farkı Faturası", vbInformation + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                txtcarikod.Text = ""
                txtcariadi.Text = ""
                Exit Sub
            End If
        Else
            MsgBox("Uyarı : " + vbCr + "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Fatura\Verilen Fiyat Farkı Faturası", vbInformation + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

        End If


        Dim BS As New BindingSource
        Dim Rs As New DataSet
        Dim sayac As Integer

        ' Turns the net total text into words in Yazilitutar. The text is then prefixed with
        ' "YALNIZ : " and stored in the header's Yaziyla_Tutar column.
        SayıyıYazıyaCevir(TxtNetTutar.Text, Yazilitutar)
        Dim YazilitutarParametere = "YALNIZ : " + Yazilitutar

        ' baglanti must already be open, or BeginTransaction throws before anything is written.
        ' While this transaction is pending, SqlClient rejects commands on the connection whose
        ' Transaction property is not set. That is why the void, header and line commands each get
        ' kayit_tran before they execute.
        Dim kayit_tran As SqlTransaction = baglanti.BeginTransaction()
        Try
        deletemaster_cmd.Transaction = kayit_tran
        ' The void runs first so that any earlier version's rows are already flagged F=1 before
        ' the new header and lines go in with the same IslemNo and F=0. That leaves only one
        ' active version.
        deletemaster_cmd.ExecuteNonQuery()

            Dim Fatura_ekle As String = "INSERT INTO [TBL_SGFATURA]   " &
                                            " ([Fatura_Turu]   " &
                                            ",[IslemNo]   " &
                                            ",[Fatura_No]   " &
                                            ",[Irsaliye_No]   " &
                                            ",[Tarih]   " &
                                            ",[Irsaliye_Tarihi]   " &
                                            ",[Zaman]   " &
                                            ",[Cari_Kodu]   " &
                                            ",[Cari_Adi]   " &
                                            ",[Odemeler]    " &
                                            ",[Ticari_Islem_G]   " &
                                            ",[Kdv_Muafiyet_Kodu]  " &
                                            ",[Otv_Muafiyet_Kodu]   " &
                                            ",[T_Masraf]   " &
                                            ",[T_Indirim]    " &
                                            ",[T_Tutar]    " &
                                            ",[T_Ek_Vergiler]    " &
                                            ",[T_Kdv]   " &
                                            ",[T_Tevkifat]   " &
                                            ",[Net_Tutar]    " &
                                            ",[Kasa_Kodu]    " &
                                            ",[Kasa_Adi]    " &
                                            ",[Plasiyer_Kodu]  " &
                                            ",[Plasiyer_Adi]   " &
                                            ",[Cevap_Durum_Kodu]  " &
                                            ",[Cevap_Durum_Aciklamasi]  " &
                                            ",[Cevap_Durum_Aciklamasi_Detay]  " &
                                            ",[Fatura_Cevabi]  " &
                                            ",[Fatura_Cevap_Notu]  " &
                                            ",[Fatura_Cevap_Tarihi]  " &
                                            ",[Fatura_Durum_Kodu]  " &
                                            ",[Fatura_Durum_Aciklamasi]  " &
                                            ",[Fatura_Durum_Aciklamasi_Detay]  " &
                                            ",[Zarf_No]  " &
                                            ",[Zarf_Tarihi]  " &
                                            ",[Iptal]  " &
                                            ",[Senaryo]   " &
                                            ",[UUID]   " &
                                            ",[Fatura_Tipi]  " &
                                            ",[Etiket]  " &
                                            ",[Gonderim_Tipi]  " &
                                            ",[Sevk_Cari_Kodu]  " &
                                            ",[Sevk_Cari_Adi]  " &
                                            ",[Irsaliye_Turu]  " &
                                            ",[Odeme_Tipi]  " &
                                            ",[Aciklama]  " &
                                            ",[Notlar1]  " &
                                            ",[Notlar2]  " &
                                            ",[Notlar3]  " &
                                            ",[Notlar4]  " &
                                            ",[Yaziyla_Tutar]  " &
                                            ",[Internet_Satis]  " &
                                            ",[Website]  " &
                                            ",[Odeme_Yontemi]  " &
                                            ",[Odeme_Yontemi_Aciklama]  " &
                                            ",[Odeme_Tarihi]  " &
                                            ",[Tasima_Tarihi]  " &
                                            ",[Tasiyici_Unvan]  " &
                                            ",[Tasiyici_VKN_TCKN]  " &
                                            ",[Sirket_Kodu]   " &
                                            ",[F]   " &
                                            ",[Kullanici]   " &
                                            ",[KayitTarihi])  " &
                                            "VALUES     " &
                                            " (@Fatura_Turu    " &
                                            ",@IslemNo    " &
                                            ",@Fatura_No   " &
                                            ",@Irsaliye_No  " &
                                            ",@Tarih  " &
                                            ",@Irsaliye_Tarihi        " &
                                            ",@Zaman       " &
                                            ",@Cari_Kodu      " &
                                            ",@Cari_Adi     " &
                                            ",@Odemeler    " &
                                            ",@Ticari_Islem_G   " &
                                            ",@Kdv_Muafiyet_Kodu  " &
                                            ",@Otv_Muafiyet_Kodu  " &
                                            ",@T_Masraf  " &
                                            ",@T_Indirim       " &
                                            ",@T_Tutar      " &
                                            ",@T_Ek_Vergiler     " &
                                            ",@T_Kdv   " &
                                            ",@T_Tevkifat   " &
                                            ",@Net_Tutar   " &
                                            ",@Kasa_Kodu  " &
                                            ",@Kasa_Adi   " &
                                            ",@Plasiyer_Kodu   " &
                                            ",@Plasiyer_Adi   " &
                                            ",@Cevap_Durum_Kodu  " &
                                            ",@Cevap_Durum_Aciklamasi  " &
                                            ",@Cevap_Durum_Aciklamasi_Detay  " &
                                            ",@Fatura_Cevabi  " &
                                            ",@Fatura_Cevap_Notu  " &
                                            ",@Fatura_Cevap_Tarihi  " &
                                            ",@Fatura_Durum_Kodu  " &
                                            ",@Fatura_Durum_Aciklamasi  " &
                                            ",@Fatura_Durum_Aciklamasi_Detay  " &
                                            ",@Zarf_No  " &
                                            ",@Zarf_Tarihi  " &
                                            ",@Iptal  " &
                                            ",@Senaryo   " &
                                            ",@UUID   " &
                                            ",@Fatura_Tipi  " &
                                            ",@Etiket  " &
                                            ",@Gonderim_Tipi            " &
                                            ",@Sevk_Cari_Kodu            " &
                                            ",@Sevk_Cari_Adi            " &
                                            ",@Irsaliye_Turu            " &
                                            ",@Odeme_Tipi            " &
                                            ",@Aciklama            " &
                                            ",@Notlar1            " &
                                            ",@Notlar2            " &
                                            ",@Notlar3            " &
                                            ",@Notlar4            " &
                                            ",@Yaziyla_Tutar            " &
                                            ",@Internet_Satis            " &
                                            ",@Website            " &
                                            ",@Odeme_Yontemi            " &
                                            ",@Odeme_Yontemi_Aciklama            " &
                                            ",@Odeme_Tarihi            " &
                                            ",@Tasima_Tarihi            " &
                                            ",@Tasiyici_Unvan            " &
                                            ",@Tasiyici_VKN_TCKN  " &
                                            ",@Sirket_Kodu   " &
                                            ",@F   " &
                                            ",@Kullanici   " &
                                            ",@KayitTarihi)  "


            ' The header insert lists each column and binds a parameter for each, so the order of
            ' the Add calls below does not need to match the column list.
            Dim addmaster_cmd As New SqlCommand(Fatura_ekle, baglanti)
            addmaster_cmd.Transaction = kayit_tran
            ' Header and lines both store the fixed type code "14". The void script does not
            ' filter on this column, only on IslemNo and company code.
            addmaster_cmd.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "14"
            addmaster_cmd.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            addmaster_cmd.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
            addmaster_cmd.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
            ' The invoice date keeps its time part, while the waybill date below is cut to
            ' midnight with .Date.
            addmaster_cmd.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
            addmaster_cmd.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = DtIrsaliyeTarihi.Value.Date
            addmaster_cmd.Parameters.Add("@Zaman", SqlDbType.VarChar, 10).Value = TextBox2.Text
            addmaster_cmd.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
            addmaster_cmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
            addmaster_cmd.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
            addmaster_cmd.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text
            addmaster_cmd.Parameters.Add("@Kdv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox8.Text
            addmaster_cmd.Parameters.Add("@Otv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox25.Text
            ' Totals are passed as the text boxes hold them. Each must convert to a money value or
            ' the insert fails and the void of the earlier version is rolled back.
            addmaster_cmd.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = TxtToplamMasraf.Text
            addmaster_cmd.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = TxtToplamIndirim.Text
            addmaster_cmd.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = TxtToplam.Text
            addmaster_cmd.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = TxtToplamEkVergiler.Text
            addmaster_cmd.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TxtToplamKdv.Text
            addmaster_cmd.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = TxtToplamTevkifat.Text
            ' Net_Tutar is the same text that was added to the daily e-document total earlier and
            ' turned into words above. A value that does not convert fails here, inside the
            ' transaction.
            addmaster_cmd.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = TxtNetTutar.Text
            addmaster_cmd.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
            addmaster_cmd.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""
            ' An empty salesperson box, which also matches Nothing, stores an empty code and name.
            ' Otherwise SelectedValue is stored as the code and the visible Text as the name.
            If CboxPlasiyer.Text = Nothing Then
                addmaster_cmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                addmaster_cmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
            Else
                addmaster_cmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
                addmaster_cmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
            End If
            ' The response, status, envelope and cancellation fields start blank or False for a
            ' freshly saved invoice. The two dates get the string "1900-01-01", which the DateTime
            ' parameter converts when the command runs.
            addmaster_cmd.Parameters.Add("@Cevap_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
            addmaster_cmd.Parameters.Add("@Cevap_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
            addmaster_cmd.Parameters.Add("@Cevap_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
            addmaster_cmd.Parameters.Add("@Fatura_Cevabi", SqlDbType.VarChar, 50).Value = ""
            addmaster_cmd.Parameters.Add("@Fatura_Cevap_Notu", SqlDbType.VarChar, 500).Value = ""
            addmaster_cmd.Parameters.Add("@Fatura_Cevap_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
            addmaster_cmd.Parameters.Add("@Fatura_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
            addmaster_cmd.Parameters.Add("@Fatura_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
            addmaster_cmd.Parameters.Add("@Fatura_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
            addmaster_cmd.Parameters.Add("@Zarf_No", SqlDbType.VarChar, 150).Value = ""
            addmaster_cmd.Parameters.Add("@Zarf_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
            addmaster_cmd.Parameters.Add("@Iptal", SqlDbType.Bit).Value = False
            ' Spaces are removed from the chosen scenario text before it is stored. On the limit
            ' path the box may be empty, and then "" is stored.
            addmaster_cmd.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = CBoxSenaryo.Text.Replace(" ", "")
            addmaster_cmd.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = txtETTN.Text
            addmaster_cmd.Parameters.Add("@Fatura_Tipi", SqlDbType.VarChar, 50).Value = ComboBox6.Text
            addmaster_cmd.Parameters.Add("@Etiket", SqlDbType.VarChar, 150).Value = ComboEtiket.Text
            addmaster_cmd.Parameters.Add("@Gonderim_Tipi", SqlDbType.VarChar, 50).Value = Cboxgonderimtipi.Text
            addmaster_cmd.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = TextBox27.Text
            addmaster_cmd.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = TextBox28.Text
            addmaster_cmd.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = TextBox30.Text
            addmaster_cmd.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
            addmaster_cmd.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox31.Text
            addmaster_cmd.Parameters.Add("@Notlar1", SqlDbType.VarChar, 250).Value = txtnot1.Text
            addmaster_cmd.Parameters.Add("@Notlar2", SqlDbType.VarChar, 250).Value = txtnot2.Text
            addmaster_cmd.Parameters.Add("@Notlar3", SqlDbType.VarChar, 250).Value = txtnot3.Text
            addmaster_cmd.Parameters.Add("@Notlar4", SqlDbType.VarChar, 250).Value = txtnot4.Text
            addmaster_cmd.Parameters.Add("@Yaziyla_Tutar", SqlDbType.VarChar, 500).Value = YazilitutarParametere
            ' The check box state maps straight to the bit column. Website and the payment fields
            ' below are copied from their controls with no checks.
            addmaster_cmd.Parameters.Add("@Internet_Satis", SqlDbType.Bit).Value = CheckBox2.Checked
            addmaster_cmd.Parameters.Add("@Website", SqlDbType.VarChar, 150).Value = TextBox53.Text
            addmaster_cmd.Parameters.Add("@Odeme_Yontemi", SqlDbType.VarChar, 50).Value = ComboBox4.Text
            addmaster_cmd.Parameters.Add("@Odeme_Yontemi_Aciklama", SqlDbType.VarChar, 500).Value = TextBox5.Text
            addmaster_cmd.Parameters.Add("@Odeme_Tarihi", SqlDbType.DateTime).Value = DtOdemeTarihi.Value
            addmaster_cmd.Parameters.Add("@Tasima_Tarihi", SqlDbType.DateTime).Value = DtTasimaTarihi.Value
            addmaster_cmd.Parameters.Add("@Tasiyici_Unvan", SqlDbType.VarChar, 50).Value = TextBox54.Text
            ' The carrier tax or identity number parameter is declared with length 11.
            addmaster_cmd.Parameters.Add("@Tasiyici_VKN_TCKN", SqlDbType.VarChar, 11).Value = TextBox55.Text
            addmaster_cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            ' F = 0 marks the header as active. It is the flag the void script looks for the next
            ' time the same IslemNo is saved.
            addmaster_cmd.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            addmaster_cmd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            ' KayitTarihi uses the client's clock through Now, while the void script stamps rows
            ' with the server's GETDATE().
            addmaster_cmd.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
            addmaster_cmd.CommandType = CommandType.Text
            addmaster_cmd.ExecuteNonQuery()

            Dim ID6 As String
            ' Unlike the check loops, this loop visits every row including the last one. It relies
            ' on the filter below to skip rows that should not be stored.
            For sayac = 0 To DataGridKalemler.RowCount - 1
                ' And binds tighter than Or. So a row is inserted when it has both a stock code
                ' and a stock name, or when it is a discount row with both empty. A row with only
                ' one of code or name, or an empty non-discount row, is skipped without any
                ' message.
                If DataGridKalemler.Item("Stok_Kodu", sayac).Value <> "" And DataGridKalemler.Item("Stok_Adi", sayac).Value <> "" Or (DataGridKalemler.Item("Stok_Kodu", sayac).Value = "" And DataGridKalemler.Item("Stok_Adi", sayac).Value = "" And DataGridKalemler.Item("Tur", sayac).Value = "Indirim") Then

                    Dim order_detail As String = "INSERT INTO [TBL_SDFATURA]  " &
                            "([Fatura_Turu]   " &
                            " ,[IslemNo]   " &
                            " ,[Fatura_No]    " &
                            " ,[Irsaliye_No]   " &
                            " ,[Tarih]      " &
                            " ,[Tur]      " &
                            " ,[Barkod_Kodu]        " &
                            " ,[Stok_Kodu]         " &
                            " ,[Stok_Adi]          " &
                            " ,[Miktar]           " &
                            " ,[Birim] " &
                            " ,[Birim_Fiyat] " &
                            " ,[Kdv_D_H]" &
                            " ,[Dovizli_Birim_Fiyat]  " &
                            " ,[Doviz_Turu]   " &
                            " ,[Indirim]    " &
                            " ,[Kdv]     " &
                            " ,[Vergi_Kodu]     " &
                            " ,[Vergi_Orani]  " &
                            " ,[ReasonCode]     " &
                            " ,[Tutar]    " &
                            " ,[Doviz_Tutari]   " &
                            " ,[Kdv_Tutari]  " &
                            " ,[Vergi_Tutari]        " &
                            " ,[Ozel_Hareket_No] " &
                            " ,[Teslimat_No] " &
                            " ,[Cikis_Izleme_No]   " &
                            " ,[Siparis_Fis_No]    " &
                            " ,[Siparis_Tarihi]      " &
                            " ,[Odeme_Sekli]      " &
                            " ,[Depo_Kodu]  " &
                            " ,[Depo_Adi] " &
                            " ,[Puan_Miktar]  " &
                            " ,[Puan_Deger]   " &
                            " ,[Sirket_Kodu]     " &
                            " ,[Stok_Turu]     " &
                            " ,[Indirim_Tutar]   " &
                            " ,[Kdvli_Tutar]   " &
                            " ,[Cari_Kodu]   " &
                            " ,[Cari_Adi]    " &
                            " ,[F]" &
                            ",[ID]" &
                            ")  " &
                            "VALUES     " &
                            "(@Fatura_Turu   " &
                            ",@IslemNo    " &
                            ",@Fatura_No   " &
                            ",@Irsaliye_No " &
                            ",@Tarih   " &
                            " ,@Tur    " &
                            " ,@Barkod_Kodu     " &
                            " ,@Stok_Kodu     " &
                            " ,@Stok_Adi   " &
                            " ,@Miktar " &
                            " ,@Birim " &
                            " ,@Birim_Fiyat  " &
                            " ,@Kdv_D_H " &
                            ",@Dovizli_Birim_Fiyat" &
                            ",@Doviz_Turu" &
                            ",@Indirim" &
                            ",@Kdv" &
                            ",@Vergi_Kodu" &
                            ",@Vergi_Orani" &
                            ",@ReasonCode" &
                            ",@Tutar" &
                            ",@Doviz_Tutari" &
                            ",@Kdv_Tutari" &
                            ",@Vergi_Tutari" &
                            " ,@Ozel_Hareket_No    " &
                            " ,@Teslimat_No     " &
                            " ,@Cikis_Izleme_No    " &
                            " ,@Siparis_Fis_No   " &
                            " ,@Siparis_Tarihi   " &
                            " ,@Odeme_Sekli  " &
                            " ,@Depo_Kodu  " &
                            " ,@Depo_Adi " &
                            " ,@Puan_Miktar  " &
                            " ,@Puan_Deger   " &
                            " ,@Sirket_Kodu  " &
                            " ,@Stok_Turu    " &
                            " ,@Indirim_Tutar   " &
                            " ,@Kdvli_Tutar  " &
                            " ,@Cari_Kodu  " &
                            " ,@Cari_Adi  " &
                            " ,@F" &
                            ",@ID)"

                    ' A new command is built for each qualifying row and joined to kayit_tran
                    ' before any parameter is added. ID6 is declared outside the loop, so its
                    ' value carries from one inserted row to the next; for example, rows item,
                    ' discount, item, discount get IDs G1, G1, G2, G2.
                    Dim details_cmd As New SqlCommand(order_detail, baglanti)
                    details_cmd.Transaction = kayit_tran

                    ' Each item row gets a new GUID. A discount row reuses the GUID of the nearest
                    ' item row above it, which ties the discount to that item. A discount row
                    ' before any item row gets a new GUID of its own.
                    If DataGridKalemler.Item("Tur", sayac).Value <> "Indirim" Or ID6 Is Nothing Then
                        ID6 = System.Guid.NewGuid.ToString
                        details_cmd.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = ID6

                    Else
                        details_cmd.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = ID6

                    End If
                    ' Header values are repeated on every line, so the lines carry the same type
                    ' code, IslemNo, invoice number, dates and, further down, customer and company
                    ' code as the header.
                    details_cmd.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "14"
                    details_cmd.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                    details_cmd.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
                    details_cmd.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
                    details_cmd.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                    details_cmd.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Tur", sayac).Value
                    ' Optional cells that are Nothing get defaults: "" for most text columns, 0
                    ' for numeric ones, and 0 for some text columns as well, such as Kdv_D_H,
                    ' Doviz_Turu, Indirim and Vergi_Orani.
                    If DataGridKalemler.Item("Barkod_Kodu", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        details_cmd.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Barkod_Kodu", sayac).Value
                    End If
                    If DataGridKalemler.Item("Stok_Kodu", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        details_cmd.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", sayac).Value
                    End If
                    If DataGridKalemler.Item("Stok_Adi", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = ""
                    Else
                        details_cmd.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", sayac).Value
                    End If
                    If DataGridKalemler.Item("Miktar", sayac).Value = Nothing Then
                        ' Quantity goes in as a Real parameter, while prices and amounts use
                        ' Money.
                        details_cmd.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0
                    Else
                        details_cmd.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Miktar", sayac).Value
                    End If
                    If DataGridKalemler.Item("Birim", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = ""
                    Else
                        details_cmd.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Birim", sayac).Value
                    End If
                    If DataGridKalemler.Item("Birim_Fiyat", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = 0
                    Else
                        details_cmd.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", sayac).Value
                    End If
                    If DataGridKalemler.Item("Kdv_D_H", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = 0
                    Else
                        details_cmd.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Kdv_D_H", sayac).Value
                    End If
                    If DataGridKalemler.Item("Dovizli_Birim_Fiyat", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0
                    Else
                        details_cmd.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Dovizli_Birim_Fiyat", sayac).Value
                    End If
                    If DataGridKalemler.Item("Doviz_Turu", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = 0
                    Else
                        details_cmd.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Doviz_Turu", sayac).Value
                    End If
                    If DataGridKalemler.Item("Indirim", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0
                    Else
                        details_cmd.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Indirim", sayac).Value
                    End If
                    ' Kdv, Tutar and Kdv_Tutari have no default and are passed exactly as the cell
                    ' holds them. A value that cannot convert to the parameter type makes
                    ' ExecuteNonQuery throw, and the catch block rolls back the whole save,
                    ' including the void.
                    details_cmd.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridKalemler.Item("Kdv", sayac).Value
                    If DataGridKalemler.Item("Vergi_Kodu", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        details_cmd.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Kodu", sayac).Value
                    End If
                    If DataGridKalemler.Item("Vergi_Orani", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0
                    Else
                        details_cmd.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Orani", sayac).Value
                    End If
                    If DataGridKalemler.Item("ReasonCode", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""
                    Else
                        details_cmd.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("ReasonCode", sayac).Value
                    End If
                    details_cmd.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridKalemler.Item("Tutar", sayac).Value
                    If DataGridKalemler.Item("Doviz_Tutari", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0
                    Else
                        details_cmd.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Doviz_Tutari", sayac).Value
                    End If
                    details_cmd.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Kdv_Tutari", sayac).Value
                    If DataGridKalemler.Item("Vergi_Tutari", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0
                    Else
                        details_cmd.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Vergi_Tutari", sayac).Value
                    End If
                    If DataGridKalemler.Item("Ozel_Hareket_No", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        details_cmd.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Ozel_Hareket_No", sayac).Value
                    End If
                    If DataGridKalemler.Item("Teslimat_No", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        details_cmd.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Teslimat_No", sayac).Value
                    End If
                    If DataGridKalemler.Item("Cikis_Izleme_No", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        details_cmd.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Cikis_Izleme_No", sayac).Value
                    End If
                    If DataGridKalemler.Item("Siparis_Fis_No", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        details_cmd.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Siparis_Fis_No", sayac).Value
                    End If
                    If DataGridKalemler.Item("Siparis_Tarihi", sayac).Value = Nothing Then
                        ' A line without its own order date takes the invoice date, time part
                        ' included.
                        details_cmd.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                    Else
                        details_cmd.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DataGridKalemler.Item("Siparis_Tarihi", sayac).Value
                    End If
                    If DataGridKalemler.Item("Odeme_Sekli", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = ""
                    Else
                        details_cmd.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Odeme_Sekli", sayac).Value
                    End If
                    If DataGridKalemler.Item("Depo_Kodu", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        details_cmd.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Depo_Kodu", sayac).Value
                    End If
                    If DataGridKalemler.Item("Depo_Adi", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = ""
                    Else
                        details_cmd.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Depo_Adi", sayac).Value
                    End If
                    ' The grid columns Puan and Puan_Degeri feed the table columns Puan_Miktar and
                    ' Puan_Deger.
                    If DataGridKalemler.Item("Puan", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0
                    Else
                        details_cmd.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Puan", sayac).Value
                    End If
                    If DataGridKalemler.Item("Puan_Degeri", sayac).Value = Nothing Then
                        details_cmd.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0
                    Else
                        details_cmd.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = DataGridKalemler.Item("Puan_Degeri", sayac).Value
                    End If

                    details_cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text

                    ' Stock type, discount amount and amount with VAT are always stored as empty
                    ' or 0 here, whatever the grid holds.
                    details_cmd.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
                    details_cmd.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
                    details_cmd.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
                    details_cmd.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                    details_cmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                    details_cmd.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                    details_cmd.CommandType = CommandType.Text
                    ' Each line is inserted as soon as its parameters are bound. A failure on a
                    ' later row still undoes the rows already inserted, because they share
                    ' kayit_tran.
                    details_cmd.ExecuteNonQuery()

                End If

            Next

            ' The commit runs only after the void, the header and every qualifying line have
            ' executed without an exception.
            kayit_tran.Commit()
        Catch
            ' Any failure undoes the void and all inserts. Throw rethrows the same exception, so
            ' the code after End Try does not run and the form stays open with the save button
            ' still enabled.
            kayit_tran.Rollback()
            Throw
        End Try

            ' Customer posting runs after the commit and outside kayit_tran, so if it fails the
            ' saved invoice is not rolled back.
            FATURAYI_CARIYE_ISLE()

            ' The button is disabled before Close, so a further click cannot start a second save
            ' while the form is closing.
            BtnKaydet.Enabled = False
            Close()

            ' pcount, psay and cons are set back to 0 as the last step, after Close returns, and
            ' only on a successful save.
            pcount = 0
            psay = 0
            cons = 0

    End Sub


End Class
