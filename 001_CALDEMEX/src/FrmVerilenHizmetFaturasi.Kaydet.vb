' Saves a service sales invoice from this form into SQL Server as one header row plus one row per
' qualifying grid line, all under the IslemNo shown on the form. The click handler first checks
' the customer and invoice number. It then requires a scenario or checks the daily e-document
' limit, depending on the module flags, and warns about empty units, quantities and prices. Inside
' one SqlTransaction it voids the previous version of the same IslemNo, re-reads the customer
' balance, enforces the account limit and inserts the new header and lines with F=0. After the
' commit it runs the stock, customer and cash posting steps and closes the form, and
' SirketDegeriAl serves every single-value lookup, always scoped to the logged-in company code.
Imports System.Data.SqlClient

Partial Public Class FrmVerilenHizmetFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any Exit Sub before BeginTransaction leaves the database unchanged, because the voiding
    ''' command is only executed inside the transaction. After that point, the limit refusal rolls
    ''' back explicitly, and any exception is rolled back in the Catch and rethrown to the caller.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click

        Dim GuncelleSayi As SqlCommand
        Dim GuncelleSorgu As String


        Dim YaziylaTutarSorgu As String
        Dim FaturaEkle As SqlCommand
        Dim FaturaEkleSQL As String

        Dim yazilicumle As String
        Dim DgridKontrol As Integer
        Dim i As Integer
        Dim rnd As String

        ' Len is 0 only for an empty box, so a code made only of spaces passes this check and
        ' reaches the database lookups.
        If Len(txtcarikod.Text) = 0 Then
            MsgBox("Lütfen Cari Seçiniz...", MsgBoxStyle.OkOnly, "Cyletix Yazılım")

            Exit Sub
        End If

        If Len(txtfaturano.Text) = 0 Then
            MsgBox("Lütfen Fatura No Giriniz...", MsgBoxStyle.OkOnly, "Cyletix Yazılım")

            Exit Sub
        End If


        ' Only vbYes continues. No, or closing the box, ends the handler with nothing saved and no
        ' further message, because the If below has no Else. The vbMsgBoxHelp flag only adds a
        ' Help button to the prompt.
        Dim Yesil_Isik As Integer = MsgBox("Uyarı : " & vbCr & "Fatura Kayıt Edilecektir. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Hizmet Faturası", vbQuestion + vbYesNo + vbMsgBoxHelp, "© Cyletix Yazılım")

        ' Every validation after this point and every database write sits inside this If.
        If Yesil_Isik = vbYes Then


            ' When either the e-invoice or the e-archive flag is on, a scenario is mandatory and
            ' the daily limit check is skipped. The Else branch compares the day's total with the
            ' company's e-document limit only when both flags are off.
            If efaturamodulaktif = True Or earsivmodulaktif = True Then
                If CBoxSenaryo.Text = "" Then
                    MsgBox("Lütfen Senaryo Seciniz", , "Senaryo Seçimi Zorunlu")
                    ' Focus moves to the scenario box so the user can pick one at once; nothing
                    ' has been written at this point.
                    CBoxSenaryo.Focus()

                    Exit Sub
                End If

            Else
                Dim ebelge_limiti As Double
                ' A missing or NULL limit comes back as -1. The message does not stop the save,
                ' and with -1 the test below is skipped.
                ebelge_limiti = CDbl(SirketDegeriAl("SELECT Ebelge_Limit FROM TBLSRKT WHERE Sirket_Kodu=@Sirket_Kodu", Nothing, "-1"))
                If ebelge_limiti = -1 Then MsgBox("Ebelge Limiti Tanımı Bulunamadı", vbCritical, "Cyletix Yazılım")

                Dim satir_cari_harketbakiyesi As Double
                ' The two strings cover the whole calendar day of the invoice date, from
                ' 00:00:00.000 to 23:59:59.000, in yyyy-MM-dd form. Whatever value
                ' satir_cari_harketbakiyesi holds after the call is used below as that day's
                ' amount for this customer; the variable starts at 0.
                EarsivLimitiKontrol_Et(txtcarikod.Text, Format(Dtfaturatarihi.Value, "yyyy-MM-dd 00:00:00.000"), Format(Dtfaturatarihi.Value, "yyyy-MM-dd 23:59:59.000"), 0, satir_cari_harketbakiyesi)

                ' The test is greater than or equal, so reaching the limit exactly already
                ' prompts. Example: a limit of 5000, a day amount of 4000 and a net of 1000 give
                ' 5000 and prompt, while a net of 999 does not. CDbl on the net amount text throws
                ' if the box is not numeric, before any write.
                If ebelge_limiti <> -1 And CDbl(txtnettutar.Text) + satir_cari_harketbakiyesi >= ebelge_limiti Then
                    ' Yes continues to the grid checks; any other answer ends the handler with
                    ' nothing saved.
                    uyari = MsgBox("Uyarı : " & vbCr & FormatNumber(satir_cari_harketbakiyesi, 2) & vbCr & "Ebelge Limiti Aşılmaktadır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satıs Faturası", vbCritical + vbYesNo + vbMsgBoxHelp, "© Cyletix Yazılım")
                    If uyari = vbYes Then

                    Else
                        Exit Sub
                    End If
                End If
            End If

            ' This scan stops at Rows.Count - 2, so the last grid row is never checked, while the
            ' insert loop further down visits every row. Discount rows, whose Tur is "Indirim",
            ' are exempt from this check and the next two.
            For i = 0 To DataGridKalemler.Rows.Count - 2

                If efaturamodulaktif = True Or earsivmodulaktif = True Then
                End If

                ' Yes accepts the first empty unit found and stops scanning the remaining rows for
                ' this condition; No cancels the save. The user is therefore asked at most once
                ' per check, even when several rows qualify.
                If DataGridKalemler.Item("Birim", i).Value = "" And DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                    uyari = MsgBox("Uyarı : " & vbCr & "Bos Birim Vardır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Hizmet Faturası", vbCritical + vbYesNo + vbQuestion + vbMsgBoxHelp, "© Cyletix Yazılım")
                    If uyari = vbYes Then
                        Exit For
                    Else
                        Exit Sub
                    End If

                End If

            Next


            For i = 0 To DataGridKalemler.Rows.Count - 2
                ' Quantity is compared with the text "0", while the price check below compares the
                ' cell with the number 0.
                If DataGridKalemler.Item("Miktar", i).Value = "0" And DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                    uyari = MsgBox("Uyarı : " & vbCr & "Miktar Girilmemis. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Hizmet Faturası", vbCritical + vbYesNo + vbQuestion + vbMsgBoxHelp, "© Cyletix Yazılım")
                    If uyari = vbYes Then
                        Exit For
                    Else
                        Exit Sub
                    End If

                End If
            Next

            For i = 0 To DataGridKalemler.Rows.Count - 2
                ' Same pattern as above: the first non-discount row with price 0 prompts once, Yes
                ' ends this scan, and No cancels before anything is written.
                If DataGridKalemler.Item("Birim_Fiyat", i).Value = 0 And DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                    uyari = MsgBox("Uyarı : " & vbCr & "Birim Fiyat Girilmemis. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Hizmet Faturası", vbCritical + vbYesNo + vbQuestion + vbMsgBoxHelp, "© Cyletix Yazılım")
                    If uyari = vbYes Then
                        Exit For
                    Else
                        Exit Sub
                    End If

                End If
            Next


            ' Voids the current version of this IslemNo before the new one is written. When a
            ' header row with F=0 exists, the account, header, stock and cash rows with F=0 are
            ' set to F='1', and every line row in TBL_SDFATURA is set to F='1' whatever its flag.
            ' The new header and lines are inserted with F=0 under the same IslemNo, so this must
            ' run before those inserts or it would void them too. The cash table keys on Islem_No,
            ' not IslemNo. These updates and the header and line inserts below share one
            ' transaction.
            GuncelleSorgu = "SET XACT_ABORT ON declare @sayi as int" & vbCr & "BEGIN TRAN " & vbCr & "set @sayi=(select count(IslemNo) from tbl_sgfatura where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " & vbCr & "if @sayi>0 begin" & vbCr & " UPDATE TBLCARIHAR    SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBL_SGFATURA  SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBL_SDFATURA  SET F='1' WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBLSTHARK     SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBLKASAISL    SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu" & vbCr & " END COMMIT TRAN"
            ' The command is only prepared here and executed after BeginTransaction. The
            ' TBL_SDFATURA update in the batch sets only F, so voided line rows keep their earlier
            ' user and record time, while the other four tables get @Kullanici and GETDATE().
            GuncelleSayi = New SqlCommand(GuncelleSorgu, baglanti)
            ' IslemNo is the only link between the voided rows and the new ones, so saving under a
            ' different IslemNo leaves the earlier rows live.
            GuncelleSayi.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            GuncelleSayi.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            GuncelleSayi.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            ' The balance query below counts only F='0' rows, so after this runs the earlier
            ' version of this invoice no longer adds to the customer balance. Example: a balance
            ' of 12000 that includes 2000 from the old version is read as 10000. It runs after the
            ' lock check, so a locked customer leaves the earlier version as it is; a refusal at
            ' the limit check rolls it back.

            Dim cari_kilidi As String
            ' The lock is read before the transaction exists, so this lookup runs without tran.
            ' The empty-string default covers both a missing customer row and a NULL Kilit value.
            cari_kilidi = CStr(SirketDegeriAl("SELECT Kilit FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", txtcarikod.Text, ""))

            If cari_kilidi <> "" Then
                ' Only the exact text "Etkin" blocks the save. It also clears the customer code
                ' and name, so the user must choose the customer again; any other non-empty value
                ' lets the save continue.
                If cari_kilidi = "Etkin" Then
                    MsgBox("Uyarı : " & vbCr & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Hizmet Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
                    txtcarikod.Text = ""
                    txtcariadi.Text = ""
                    Exit Sub
                End If
            Else
                ' An empty lock value only produces a warning, and the save still goes on to the
                ' transaction.
                MsgBox("Uyarı : " & vbCr & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Hizmet Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
            End If
            ' While a SqlConnection has a pending local transaction, SqlClient rejects commands on
            ' it that do not carry that transaction. That is why every command from here to
            ' Commit, including the SirketDegeriAl lookups, is given tran.
            Dim tran As SqlTransaction = baglanti.BeginTransaction()
            Try
            GuncelleSayi.Transaction = tran
            GuncelleSayi.ExecuteNonQuery()

            Dim kalanbakiye As Double
            ' SUM over no F='0' rows returns NULL, which SirketDegeriAl turns into "0", so a
            ' customer with no live movements starts from 0. The value is the total debit balance
            ' minus the total credit balance of the live rows.
            kalanbakiye = CDbl(SirketDegeriAl("SELECT Sum(Borc_Bakiye)-Sum(Alacak_Bakiye) as Kalan_Bakiye FROM TBLCARIHAR WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu AND F='0'", txtcarikod.Text, "0", tran))

            Dim hesaplimiti As Double
            ' A missing customer row or a NULL limit also yields 0, which the test below treats as
            ' having no limit.
            hesaplimiti = CDbl(SirketDegeriAl("SELECT Hesap_Limiti FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", txtcarikod.Text, "0", tran))

            ' The limit applies whenever it is non-zero, also for a zero open balance, and a
            ' limit of 0 means no limit. Example: a balance of 8000 plus a net of 3000 gives
            ' 11000, which blocks the save against a limit of 10000. Exactly 10000 is allowed
            ' because the test is strictly greater.
            If hesaplimiti <> 0 Then
                Dim kalanlimit As Double
                kalanlimit = kalanbakiye + CDbl(txtnettutar.Text)

                If kalanlimit > hesaplimiti Then
                    MsgBox("Uyarı : " & vbCr & "Bu Fatura ile Birlikte Hesap Limiti Aşılmaktadır.Bu Satış Yapılamaz" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Hizmet Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
                    ' Exit Sub inside the Try leaves without entering the Catch. The form stays
                    ' open with its data, so the amounts can be changed and saved again.
                    tran.Rollback()
                    Exit Sub
                End If

            End If


            Dim sda3 As New BindingSource
            Dim dbDataSource3 As New DataSet

            ' SayıyıYazıyaCevir is called with the net amount text, and Yazilitutar is read right
            ' after the call to build the written-amount text stored in Yaziyla_Tutar, prefixed
            ' with "YALNIZ : ".
            SayıyıYazıyaCevir(txtnettutar.Text, Yazilitutar)
            yazilicumle = "YALNIZ : " & Yazilitutar
            ' The column list and the VALUES list are matched by position. A column added to one
            ' must be added at the same place in the other and given a parameter below.
            YaziylaTutarSorgu = "INSERT INTO [TBL_SGFATURA]" & _
                "    ([Fatura_Turu]" & _
                "   ,[IslemNo]" & _
                "   ,[Fatura_No]" & _
                "   ,[Irsaliye_No]" & _
                "   ,[Irsaliye_IslemNo]" & _
                "   ,[Siparis_No]" & _
                "   ,[Tarih]" & _
                "   ,[Irsaliye_Tarihi]" & _
                "   ,[Siparis_Tarihi]" & _
                "   ,[Zaman]" & _
                "   ,[Cari_Kodu]" & _
                "   ,[Cari_Adi]" & _
                "   ,[Odemeler]" & _
                "    ,[Ticari_Islem_G]" & _
                "   ,[Kdv_Muafiyet_Kodu]" & _
                "  ,[Otv_Muafiyet_Kodu]" & _
                "   ,[T_Masraf]" & _
                "   ,[T_Indirim]" & _
                "    ,[T_Tutar]" & _
                "    ,[T_Ek_Vergiler]" & _
                "    ,[T_Kdv]" & _
                "   ,[T_Tevkifat]" & _
                "   ,[Net_Tutar]" & _
                "    ,[Kasa_Kodu]" & _
                "    ,[Kasa_Adi]" & _
                "    ,[Plasiyer_Kodu]" & _
                "  ,[Plasiyer_Adi]" & _
                "   ,[Cevap_Durum_Kodu]" & _
                "  ,[Cevap_Durum_Aciklamasi]" & _
                "  ,[Cevap_Durum_Aciklamasi_Detay]" & _
                "  ,[Fatura_Cevabi]" & _
                "  ,[Fatura_Cevap_Notu]" & _
                "  ,[Fatura_Cevap_Tarihi]" & _
                "  ,[Fatura_Durum_Kodu]" & _
                "  ,[Fatura_Durum_Aciklamasi]" & _
                "  ,[Fatura_Durum_Aciklamasi_Detay]" & _
                "  ,[Zarf_No]" & _
                "  ,[Zarf_Tarihi]" & _
                "  ,[Iptal]" & _
                "  ,[Senaryo]" & _
                "   ,[UUID]" & _
                "   ,[Fatura_Tipi]" & _
                "  ,[Etiket]" & _
                "  ,[Gonderim_Tipi]" & _
                "            ,[Sevk_Cari_Kodu]" & _
                "            ,[Sevk_Cari_Adi]" & _
                "            ,[Irsaliye_Turu]" & _
                "            ,[Odeme_Tipi]" & _
                "            ,[Aciklama]" & _
                "            ,[Notlar1]" & _
                "            ,[Notlar2]" & _
                "            ,[Notlar3]" & _
                "            ,[Notlar4]" & _
                "            ,[Yaziyla_Tutar]" & _
                "            ,[Internet_Satis]" & _
                "            ,[Website]" & _
                "            ,[Odeme_Yontemi]" & _
                "            ,[Odeme_Yontemi_Aciklama]" & _
                "            ,[Odeme_Tarihi]" & _
                "            ,[Tasima_Tarihi]" & _
                "            ,[Tasiyici_Unvan]" & _
                "            ,[Tasiyici_VKN_TCKN]" & _
                "            ,[OzelMatrah]" & _
                "            ,[Oran]" & _
                "            ,[OMVergiTutari]" & _
                "            ,[OMKodu]" & _
                "  ,[Sirket_Kodu]" & _
                "   ,[F]" & _
                "   ,[Kullanici]" & _
                "   ,[KayitTarihi]" & _
                ",[IrsaliyeYerineGecer])" & _
                "  VALUES" & _
                "      (@Fatura_Turu" & _
                "    ,@IslemNo" & _
                "    ,@Fatura_No" & _
                "   ,@Irsaliye_No" & _
                "   ,@Irsaliye_IslemNo" & _
                "   ,@Siparis_No" & _
                "  ,@Tarih" & _
                "  ,@Irsaliye_Tarihi" & _
                "  ,@Siparis_Tarihi" & _
                "        ,@Zaman" & _
                "       ,@Cari_Kodu" & _
                "      ,@Cari_Adi" & _
                "     ,@Odemeler" & _
                "    ,@Ticari_Islem_G" & _
                "   ,@Kdv_Muafiyet_Kodu" & _
                "  ,@Otv_Muafiyet_Kodu" & _
                "  ,@T_Masraf" & _
                "  ,@T_Indirim" & _
                "       ,@T_Tutar" & _
                "      ,@T_Ek_Vergiler" & _
                "     ,@T_Kdv" & _
                "   ,@T_Tevkifat" & _
                "   ,@Net_Tutar" & _
                "   ,@Kasa_Kodu" & _
                "  ,@Kasa_Adi" & _
                "   ,@Plasiyer_Kodu" & _
                "   ,@Plasiyer_Adi" & _
                "   ,@Cevap_Durum_Kodu" & _
                "  ,@Cevap_Durum_Aciklamasi" & _
                "  ,@Cevap_Durum_Aciklamasi_Detay" & _
                "  ,@Fatura_Cevabi" & _
                "  ,@Fatura_Cevap_Notu" & _
                "  ,@Fatura_Cevap_Tarihi" & _
                "  ,@Fatura_Durum_Kodu" & _
                "  ,@Fatura_Durum_Aciklamasi" & _
                "  ,@Fatura_Durum_Aciklamasi_Detay" & _
                "  ,@Zarf_No" & _
                "  ,@Zarf_Tarihi" & _
                "  ,@Iptal" & _
                "  ,@Senaryo" & _
                "   ,@UUID" & _
                "   ,@Fatura_Tipi" & _
                "  ,@Etiket" & _
                "  ,@Gonderim_Tipi" & _
                "            ,@Sevk_Cari_Kodu" & _
                "            ,@Sevk_Cari_Adi" & _
                "            ,@Irsaliye_Turu" & _
                "            ,@Odeme_Tipi" & _
                "            ,@Aciklama" & _
                "            ,@Notlar1" & _
                "            ,@Notlar2" & _
                "            ,@Notlar3" & _
                "            ,@Notlar4" & _
                "            ,@Yaziyla_Tutar" & _
                "            ,@Internet_Satis" & _
                "            ,@Website" & _
                "            ,@Odeme_Yontemi" & _
                "            ,@Odeme_Yontemi_Aciklama" & _
                "            ,@Odeme_Tarihi" & _
                "            ,@Tasima_Tarihi" & _
                "            ,@Tasiyici_Unvan" & _
                "            ,@Tasiyici_VKN_TCKN" & _
                "            ,@OzelMatrah" & _
                "            ,@Oran" & _
                "            ,@OMVergiTutari" & _
                "            ,@OMKodu" & _
                "  ,@Sirket_Kodu" & _
                "   ,@F" & _
                "   ,@Kullanici" & _
                "   ,@KayitTarihi" & _
                ",@IrsaliyeYerineGecer)  "
            ' FaturaEkle writes the header here; the same variable is later reassigned to a fresh
            ' command for each line row.
            FaturaEkle = New SqlCommand(YaziylaTutarSorgu, baglanti)

            ' The line rows below are written with the same "09", so the header and lines from
            ' this form share one Fatura_Turu value.
            FaturaEkle.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "09"
            FaturaEkle.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            FaturaEkle.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
            FaturaEkle.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
            FaturaEkle.Parameters.Add("@Irsaliye_IslemNo", SqlDbType.VarChar, 800).Value = ""
            FaturaEkle.Parameters.Add("@Siparis_No", SqlDbType.VarChar, 800).Value = txtsiparisno.Text
            FaturaEkle.Parameters.Add("@Muayene_No", SqlDbType.VarChar, 50).Value = TxtMuayeneNo.Text
            FaturaEkle.Parameters.Add("@Muayene_IslemNo", SqlDbType.VarChar, 50).Value = txtmuayeneislemno.Text
            FaturaEkle.Parameters.Add("@YediEminFis_No", SqlDbType.VarChar, 50).Value = txtYedieminFisNo.Text
            FaturaEkle.Parameters.Add("@YediEminFis_IslemNo", SqlDbType.VarChar, 50).Value = txtyedieminislemno.Text

            ' Only the dispatch-note date is cut to its date part; the invoice and order dates
            ' keep the time of day from their pickers.
            FaturaEkle.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Dtfaturatarihi.Value
            FaturaEkle.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = DtIrsaliyeTarihi.Value.Date
            FaturaEkle.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DtSiparisTarihi.Value
            FaturaEkle.Parameters.Add("@Zaman", SqlDbType.VarChar, 10).Value = TextBox2.Text

            FaturaEkle.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
            FaturaEkle.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
            FaturaEkle.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
            FaturaEkle.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text
            FaturaEkle.Parameters.Add("@Kdv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox8.Text
            FaturaEkle.Parameters.Add("@Otv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox25.Text
            ' The money parameters receive the text box strings, and SqlClient converts them when
            ' the command runs. A non-numeric total therefore throws at ExecuteNonQuery, and the
            ' Catch rolls back the voiding as well.
            FaturaEkle.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = TxtToplamMasraf.Text
            FaturaEkle.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = TxtToplamIndirim.Text
            FaturaEkle.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = TxtToplam.Text
            FaturaEkle.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = TxtToplamEkVergiler.Text
            FaturaEkle.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TxtToplamKdv.Text
            FaturaEkle.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = TxtToplamTevkifat.Text

            FaturaEkle.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = txtnettutar.Text
            FaturaEkle.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
            FaturaEkle.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""

            ' With no salesperson text, both salesperson parameters are empty strings. Otherwise
            ' the code comes from SelectedValue and the name from the displayed text.
            If CboxPlasiyer.Text = vbNullString Then
                FaturaEkle.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                FaturaEkle.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
            Else
                FaturaEkle.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
                FaturaEkle.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
            End If

            ' A new invoice starts with empty response and status texts, Iptal false, and the
            ' fixed dates shown for the response and envelope date columns.
            FaturaEkle.Parameters.Add("@Cevap_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
            FaturaEkle.Parameters.Add("@Cevap_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
            FaturaEkle.Parameters.Add("@Cevap_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
            FaturaEkle.Parameters.Add("@Fatura_Cevabi", SqlDbType.VarChar, 50).Value = ""
            FaturaEkle.Parameters.Add("@Fatura_Cevap_Notu", SqlDbType.VarChar, 500).Value = ""
            FaturaEkle.Parameters.Add("@Fatura_Cevap_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
            FaturaEkle.Parameters.Add("@Fatura_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
            FaturaEkle.Parameters.Add("@Fatura_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
            FaturaEkle.Parameters.Add("@Fatura_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
            FaturaEkle.Parameters.Add("@Zarf_No", SqlDbType.VarChar, 150).Value = ""
            FaturaEkle.Parameters.Add("@Zarf_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
            FaturaEkle.Parameters.Add("@Iptal", SqlDbType.Bit).Value = False
            ' Spaces are removed from the scenario text before saving, so a combo entry "A B" is
            ' stored as "AB".
            FaturaEkle.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = Me.CBoxSenaryo.Text.Replace(" ", "")
            FaturaEkle.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = txtETTN.Text
            FaturaEkle.Parameters.Add("@Fatura_Tipi", SqlDbType.VarChar, 50).Value = Me.ComboBox6.Text
            FaturaEkle.Parameters.Add("@Etiket", SqlDbType.VarChar, 150).Value = Me.ComboEtiket.Text
            FaturaEkle.Parameters.Add("@Gonderim_Tipi", SqlDbType.VarChar, 50).Value = Me.CBoxGonderimTipi.Text
            FaturaEkle.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = Me.TextBox27.Text
            FaturaEkle.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = Me.TextBox28.Text
            FaturaEkle.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = Me.TextBox30.Text
            FaturaEkle.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
            FaturaEkle.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Me.TextBox31.Text
            FaturaEkle.Parameters.Add("@Notlar1", SqlDbType.VarChar, 250).Value = txtnot1.Text
            FaturaEkle.Parameters.Add("@Notlar2", SqlDbType.VarChar, 250).Value = txtnot2.Text
            FaturaEkle.Parameters.Add("@Notlar3", SqlDbType.VarChar, 250).Value = txtnot3.Text
            FaturaEkle.Parameters.Add("@Notlar4", SqlDbType.VarChar, 250).Value = txtnot4.Text
            FaturaEkle.Parameters.Add("@Yaziyla_Tutar", SqlDbType.VarChar, 500).Value = yazilicumle
            FaturaEkle.Parameters.Add("@Internet_Satis", SqlDbType.Bit).Value = CheckBox2.Checked
            FaturaEkle.Parameters.Add("@Website", SqlDbType.VarChar, 150).Value = Me.TextBox53.Text
            FaturaEkle.Parameters.Add("@Odeme_Yontemi", SqlDbType.VarChar, 50).Value = Me.ComboBox4.Text
            FaturaEkle.Parameters.Add("@Odeme_Yontemi_Aciklama", SqlDbType.VarChar, 500).Value = Me.TextBox5.Text
            FaturaEkle.Parameters.Add("@Odeme_Tarihi", SqlDbType.DateTime).Value = DtOdemeTarihi.Value
            FaturaEkle.Parameters.Add("@Tasima_Tarihi", SqlDbType.DateTime).Value = DtTasimaTarihi.Value
            FaturaEkle.Parameters.Add("@Tasiyici_Unvan", SqlDbType.VarChar, 50).Value = Me.TextBox54.Text
            FaturaEkle.Parameters.Add("@Tasiyici_VKN_TCKN", SqlDbType.VarChar, 11).Value = Me.TextBox55.Text
            FaturaEkle.Parameters.Add("@OzelMatrah", SqlDbType.Money).Value = 0
            FaturaEkle.Parameters.Add("@Oran", SqlDbType.Real).Value = 0
            FaturaEkle.Parameters.Add("@OMVergiTutari", SqlDbType.Money).Value = 0
            FaturaEkle.Parameters.Add("@OMKodu", SqlDbType.VarChar, 50).Value = ""

            FaturaEkle.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            ' F=0 marks this row as the live version. The voiding batch and the balance query both
            ' select on it, and a later save of the same IslemNo sets it to 1.
            FaturaEkle.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            FaturaEkle.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            ' The record time here comes from the client clock, whereas the voiding updates stamp
            ' server time with GETDATE().
            FaturaEkle.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
            FaturaEkle.Parameters.Add("@IrsaliyeYerineGecer", SqlDbType.Bit).Value = Checkirsaliyeyerinegecer.Checked

            FaturaEkle.CommandType = CommandType.Text
            FaturaEkle.Transaction = tran
            ' The header is inserted before any line row, and both run on tran, so a failing line
            ' also removes the header.
            FaturaEkle.ExecuteNonQuery()


            Dim satir As Integer

            ' Unlike the checks above, this loop runs to RowCount - 1 and so visits every row,
            ' including the last one. The condition below decides which rows are written.
            DgridKontrol = DataGridKalemler.RowCount - 1
            For satir = 0 To DgridKontrol

                ' A row is written when both stock code and name are non-empty, or when both are
                ' empty and Tur is "Indirim". A row with only one of the two filled is skipped
                ' without any message.
                If ((DataGridKalemler.Item("Stok_Kodu", satir).Value <> "" And DataGridKalemler.Item("Stok_Adi", satir).Value <> "") Or ((DataGridKalemler.Item("Stok_Kodu", satir).Value = "") And (DataGridKalemler.Item("Stok_Adi", satir).Value = "") And DataGridKalemler.Item("Tur", satir).Value = "Indirim")) Then
                    FaturaEkleSQL = "INSERT INTO [TBL_SDFATURA]" & _
                "  ([Fatura_Turu]" & _
                "    ,[IslemNo]" & _
                "    ,[Fatura_No]" & _
                "     ,[Irsaliye_No]" & _
                "      ,[Tarih]" & _
                "       ,[Tur]" & _
                "        ,[Barkod_Kodu]" & _
                "         ,[Stok_Kodu]" & _
                "          ,[Stok_Adi]" & _
                "           ,[Miktar]" & _
                "            ,[Birim]" & _
                "  ,[Birim_Fiyat]" & _
                "  ,[Kdv_D_H]" & _
                "  ,[Dovizli_Birim_Fiyat]" & _
                "   ,[Doviz_Turu]" & _
                "    ,[Indirim]" & _
                "     ,[Kdv]" & _
                "      ,[Vergi_Kodu]" & _
                "       ,[Vergi_Orani]" & _
                "   ,[ReasonCode]" & _
                "       ,[Tutar]" & _
                "         ,[Doviz_Tutari]" & _
                "          ,[Kdv_Tutari]" & _
                "           ,[Vergi_Tutari]" & _
                "            ,[Ozel_Hareket_No]" & _
                "  ,[Teslimat_No]" & _
                "   ,[Cikis_Izleme_No]" & _
                "    ,[Siparis_Fis_No]" & _
                "     ,[Siparis_Tarihi]" & _
                "      ,[Odeme_Sekli]" & _
                "         ,[Depo_Kodu]" & _
                "          ,[Depo_Adi]" & _
                "  ,[Puan_Miktar]" & _
                "   ,[Puan_Deger]" & _
                "    ,[Sirket_Kodu]" & _
                "     ,[Stok_Turu]" & _
                "      ,[Indirim_Tutar]" & _
                "       ,[Kdvli_Tutar]" & _
                "        ,[Cari_Kodu]" & _
                "         ,[Cari_Adi]" & _
                "          ,[F],[ID])" & _
                "  VALUES" & _
                "     (@Fatura_Turu" & _
                "   ,@IslemNo" & _
                "   ,@Fatura_No" & _
                "  ,@Irsaliye_No" & _
                " ,@Tarih" & _
                "         ,@Tur" & _
                "        ,@Barkod_Kodu" & _
                "       ,@Stok_Kodu" & _
                "      ,@Stok_Adi" & _
                "     ,@Miktar" & _
                "    ,@Birim" & _
                "   ,@Birim_Fiyat" & _
                "   ,@Kdv_D_H" & _
                "  ,@Dovizli_Birim_Fiyat" & _
                " ,@Doviz_Turu" & _
                "         ,@Indirim" & _
                "        ,@Kdv" & _
                "       ,@Vergi_Kodu" & _
                "      ,@Vergi_Orani" & _
                "      ,@ReasonCode" & _
                "     ,@Tutar" & _
                "    ,@Doviz_Tutari" & _
                "   ,@Kdv_Tutari" & _
                "  ,@Vergi_Tutari" & _
                " ,@Ozel_Hareket_No" & _
                "          ,@Teslimat_No" & _
                "         ,@Cikis_Izleme_No" & _
                "        ,@Siparis_Fis_No" & _
                "       ,@Siparis_Tarihi" & _
                "      ,@Odeme_Sekli" & _
                "   ,@Depo_Kodu" & _
                "  ,@Depo_Adi" & _
                " ,@Puan_Miktar" & _
                "         ,@Puan_Deger" & _
                "        ,@Sirket_Kodu" & _
                "       ,@Stok_Turu" & _
                "      ,@Indirim_Tutar" & _
                "     ,@Kdvli_Tutar" & _
                "    ,@Cari_Kodu" & _
                "   ,@Cari_Adi" & _
                "  ,@F,@ID)"
                    ' A fresh command is created for each row because every pass adds the full
                    ' parameter set again.
                    FaturaEkle = New SqlCommand(FaturaEkleSQL, baglanti)


                    ' Each item row gets a new GUID in rnd. A discount row gets no GUID of its own
                    ' and reuses rnd, the ID of the last item row written before it in this loop,
                    ' which links the discount to that item; with no item row before it, it gets
                    ' a new one. Reordering grid rows changes that link.
                    If DataGridKalemler.Item("Tur", satir).Value <> "Indirim" Or rnd Is Nothing Then
                        'Her stokun her satır için id değeri var.
                        rnd = Guid.NewGuid.ToString
                        FaturaEkle.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = rnd
                    Else
                        FaturaEkle.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = rnd
                    End If
                    FaturaEkle.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "09"
                    FaturaEkle.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                    FaturaEkle.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
                    FaturaEkle.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
                    FaturaEkle.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Dtfaturatarihi.Value
                    FaturaEkle.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Tur", satir).Value
                    ' Each optional cell falls back to an empty string or 0 when its value is
                    ' Nothing. Kdv, Tutar and Kdv_Tutari further down have no such fallback and
                    ' are passed as the cell holds them.
                    If DataGridKalemler.Item("Barkod_Kodu", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        FaturaEkle.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Barkod_Kodu", satir).Value
                    End If

                    If DataGridKalemler.Item("Stok_Kodu", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        FaturaEkle.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", satir).Value
                    End If
                    If DataGridKalemler.Item("Stok_Adi", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = ""
                    Else
                        FaturaEkle.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", satir).Value
                    End If

                    If DataGridKalemler.Item("Miktar", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0
                    Else
                        ' Cell values are passed as they are, and SqlClient converts them to the
                        ' parameter type at execution. A non-numeric quantity throws there, and
                        ' the Catch rolls back the header and every line written so far.
                        FaturaEkle.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Miktar", satir).Value
                    End If

                    If DataGridKalemler.Item("Birim", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = ""
                    Else
                        FaturaEkle.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Birim", satir).Value
                    End If

                    If DataGridKalemler.Item("Birim_Fiyat", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = 0
                    Else
                        FaturaEkle.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", satir).Value
                    End If

                    If DataGridKalemler.Item("Kdv_D_H", satir).Value = Nothing Then
                        ' Kdv_D_H, Doviz_Turu, Indirim and Vergi_Orani are VarChar parameters, yet
                        ' their fallback is the number 0, which is sent as the text "0".
                        FaturaEkle.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = 0
                    Else
                        FaturaEkle.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Kdv_D_H", satir).Value
                    End If


                    If DataGridKalemler.Item("Dovizli_Birim_Fiyat", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0
                    Else
                        FaturaEkle.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Dovizli_Birim_Fiyat", satir).Value
                    End If

                    If DataGridKalemler.Item("Doviz_Turu", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = 0
                    Else
                        FaturaEkle.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Doviz_Turu", satir).Value
                    End If
                    If DataGridKalemler.Item("Indirim", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0
                    Else
                        FaturaEkle.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Indirim", satir).Value
                    End If

                    FaturaEkle.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridKalemler.Item("Kdv", satir).Value

                    If DataGridKalemler.Item("Vergi_Kodu", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        FaturaEkle.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Kodu", satir).Value
                    End If

                    If DataGridKalemler.Item("Vergi_Orani", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0
                    Else
                        FaturaEkle.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Orani", satir).Value
                    End If

                    If DataGridKalemler.Item("ReasonCode", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""
                    Else
                        FaturaEkle.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("ReasonCode", satir).Value
                    End If
                    FaturaEkle.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridKalemler.Item("Tutar", satir).Value

                    If DataGridKalemler.Item("Doviz_Tutari", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0
                    Else
                        FaturaEkle.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Doviz_Tutari", satir).Value
                    End If
                    FaturaEkle.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Kdv_Tutari", satir).Value
                    If DataGridKalemler.Item("Vergi_Tutari", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0
                    Else
                        FaturaEkle.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Vergi_Tutari", satir).Value
                    End If

                    If DataGridKalemler.Item("Ozel_Hareket_No", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        FaturaEkle.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Ozel_Hareket_No", satir).Value
                    End If

                    If DataGridKalemler.Item("Teslimat_No", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        FaturaEkle.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Teslimat_No", satir).Value
                    End If
                    If DataGridKalemler.Item("Cikis_Izleme_No", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        FaturaEkle.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Cikis_Izleme_No", satir).Value
                    End If
                    If DataGridKalemler.Item("Siparis_Fis_No", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        FaturaEkle.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Siparis_Fis_No", satir).Value
                    End If

                    If DataGridKalemler.Item("Siparis_Tarihi", satir).Value = Nothing Then
                        ' A line without its own order date takes the invoice date from the header
                        ' picker.
                        FaturaEkle.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = Dtfaturatarihi.Value
                    Else
                        FaturaEkle.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DataGridKalemler.Item("Siparis_Tarihi", satir).Value
                    End If


                    If DataGridKalemler.Item("Odeme_Sekli", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = ""
                    Else
                        FaturaEkle.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Odeme_Sekli", satir).Value
                    End If


                    If DataGridKalemler.Item("Depo_Kodu", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        FaturaEkle.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Depo_Kodu", satir).Value
                    End If
                    If DataGridKalemler.Item("Depo_Adi", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = ""
                    Else
                        FaturaEkle.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Depo_Adi", satir).Value
                    End If

                    ' The grid column Puan feeds Puan_Miktar, and Puan_Degeri feeds Puan_Deger, so
                    ' the grid and table names differ for these two.
                    If DataGridKalemler.Item("Puan", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0
                    Else
                        FaturaEkle.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Puan", satir).Value
                    End If

                    If DataGridKalemler.Item("Puan_Degeri", satir).Value = Nothing Then
                        FaturaEkle.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0
                    Else
                        FaturaEkle.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = DataGridKalemler.Item("Puan_Degeri", satir).Value
                    End If
                    FaturaEkle.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                    ' These three columns are always written as empty or 0 by this form, whatever
                    ' the grid holds.
                    FaturaEkle.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
                    FaturaEkle.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
                    FaturaEkle.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
                    ' Each line repeats the customer code and name from the header boxes.
                    FaturaEkle.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                    FaturaEkle.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                    FaturaEkle.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                    FaturaEkle.CommandType = CommandType.Text
                    FaturaEkle.Transaction = tran
                    FaturaEkle.ExecuteNonQuery()

                End If
            Next
                ' Commit runs only after the header and every qualifying line have been inserted.
                ' The posting steps below run afterwards, outside this transaction.
                tran.Commit()
            Catch
                ' After a commit or rollback, SqlTransaction.Connection is Nothing, so this check
                ' avoids rolling back a transaction that has already completed. Throw rethrows the
                ' original exception with its stack trace.
                If tran.Connection IsNot Nothing Then tran.Rollback()
                Throw
            End Try

            Dim FatKalemleriDahilEtsin As Boolean
            ' This lookup runs after the commit without a transaction. A missing company row or a
            ' NULL value yields True, so stock posting happens unless the setting is stored as
            ' false.
            FatKalemleriDahilEtsin = CBool(SirketDegeriAl("SELECT FatKalemleriDahil FROM TBLSRKT WHERE Sirket_Kodu=@Sirket_Kodu", Nothing, True))


            If FatKalemleriDahilEtsin = True Then
                ' Only the stock posting depends on the company setting; the customer and cash
                ' posting calls below run on every save that reaches this point.
                STOK_HAREKETLERINE_ISLE()
            End If

            FATURAYI_CARIYE_ISLE()
            Fisi_Kasaya_Isle()
            Me.BtnKaydet.Enabled = False
            Me.Close()

            ' These three fields are reset to 0 after Close returns, still inside this handler.
            pcount = 0
            psay = 0
            cons = 0

        End If
    End Sub

    Private Function SirketDegeriAl(sorgu As String, cariKod As String, varsayilan As Object, Optional tran As SqlTransaction = Nothing) As Object
        ' Using disposes the command on every exit path, including the early Return.
        Using komut As New SqlCommand(sorgu, baglanti, tran)
            komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            If cariKod IsNot Nothing Then
                komut.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = cariKod
            End If
            Dim sonuc As Object = komut.ExecuteScalar()
            ' ExecuteScalar gives Nothing when there is no row and DBNull when the value is NULL;
            ' both cases map to varsayilan.
            If sonuc Is Nothing OrElse IsDBNull(sonuc) Then
                Return varsayilan
            End If
            Return sonuc
        End Using
    End Function

End Class
