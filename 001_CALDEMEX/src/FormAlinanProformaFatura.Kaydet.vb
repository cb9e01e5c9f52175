' Writes a received proforma invoice to SQL Server as one header row in TBL_AGFATURA and one row
' per qualifying grid line in TBL_ADFATURA, keyed by TxtIslemNo and the company code held on
' FrmGiris. All SQL runs on the shared connection baglanti, and the header, the lines and the
' retiring of earlier rows share one SqlTransaction. A row counts as live while its F column is 0.
' Each save flips the previous live rows for the same IslemNo to 1 and writes the new ones with 0,
' so only the newest copy stays live. On success the form closes and FrmFaturalar is asked to
' refresh.
Imports System.Data.SqlClient
Partial Public Class FormAlinanProformaFatura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the header and lines under TxtIslemNo. The order matters: validation prompts run
    ''' first, then the account lock is checked, then any live copy is retired and the rows are
    ''' inserted in one transaction. Any prompt answered No, or a locked account, stops the save
    ''' partway through this sequence.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' An empty invoice number ends the handler before any prompt or database work. Only the
        ' length is tested, so a number made only of spaces passes.
        If Len(txtfaturano.Text) = 0 Then
            MsgBox("Lütfen Fatura No Giriniz...", vbOKOnly, "Cyletix Yazılım")
            Exit Sub
        End If

        ' mesaj holds the confirmation answer, and w is reused as the row index of all three check
        ' loops.
        Dim mesaj As Integer
        Dim w As Integer
        ' The save body runs only on a Yes. Any other answer falls past the End If and leaves the
        ' form open with nothing written.
        mesaj = MsgBox("Uyarı : " _
               & vbCr _
               & "Fatura Kayıt Edilecektir. Devam Edilsin Mi?" _
               & vbCr _
               & "Dizin : " _
               & vbCr _
               & Application.ExecutablePath _
               & vbCr _
               & "Gecerli Modul : Fatura\Alınan Proforma Faturası", vbYesNo + vbQuestion + vbMsgBoxHelp, "© Cyletix Yazılım")

        If mesaj = vbYes Then
            ' Each check loop stops at Rows.Count - 2, so the grid's last row is never checked.
            ' The insert loop further down does visit it but filters it with its own condition. In
            ' each loop the first offending row raises one prompt. Yes ends that loop, so later
            ' rows with the same problem are not asked about. No ends the whole handler before the
            ' database is touched.
            For w = 0 To DataGridKalemler.Rows.Count - 2
                ' Discount rows (Tur "Indirim") are exempt from all three checks. The comparison
                ' is late-bound, so a cell holding Nothing compares equal to "" and also counts as
                ' an empty unit.
                If DataGridKalemler.Item("Birim", w).Value = "" And DataGridKalemler.Item("Tur", w).Value <> "Indirim" Then
                    ' uyari is declared outside this method, so it is shared state that holds the
                    ' answer of whichever prompt ran last.
                    uyari = MsgBox("Uyarı : " _
                           & vbCr _
                           & "Bos Birim Vardır. Devam Edilsin Mi?" _
                           & vbCr _
                           & "Dizin : " _
                           & vbCr _
                           & Application.ExecutablePath _
                           & vbCr _
                           & "Gecerli Modul : Fatura\Alınan Proforma Faturası", vbYesNo + vbCritical + vbQuestion + vbMsgBoxHelp, "© Cyletix Yazılım")
                    ' Yes skips the remaining rows for this check only, and the quantity and price
                    ' checks still run afterwards.
                    If uyari = vbYes Then
                        Exit For
                    Else
                        Exit Sub
                    End If
                End If
            Next
            For w = 0 To DataGridKalemler.Rows.Count - 2
                ' Only a quantity equal to zero raises this prompt. The cell is compared with the
                ' text "0", and a numeric cell holding 0 also matches because the late-bound
                ' comparison converts the text to a number; a value such as 0.5 passes.
                If DataGridKalemler.Item("Miktar", w).Value = "0" And DataGridKalemler.Item("Tur", w).Value <> "Indirim" Then
                    uyari = MsgBox("Uyarı : " _
                           & vbCr _
                           & "Miktar Girilmemis. Devam Edilsin Mi?" _
                           & vbCr _
                           & "Dizin : " _
                           & vbCr _
                           & Application.ExecutablePath _
                           & vbCr _
                           & "Gecerli Modul : Fatura\Alınan Proforma Faturası", vbYesNo + vbCritical + vbQuestion + vbMsgBoxHelp, "© Cyletix Yazılım")
                    If uyari = vbYes Then
                        Exit For
                    Else
                        Exit Sub
                    End If
                End If
            Next
            For w = 0 To DataGridKalemler.Rows.Count - 2
                ' The unit price is compared with the number 0, so a cell left as Nothing also
                ' matches, because Nothing converts to 0 in a numeric comparison.
                If DataGridKalemler.Item("Birim_Fiyat", w).Value = 0 And DataGridKalemler.Item("Tur", w).Value <> "Indirim" Then
                    uyari = MsgBox("Uyarı : " _
                           & vbCr _
                           & "Birim Fiyat Girilmemis. Devam Edilsin Mi?" _
                           & vbCr _
                           & "Dizin : " _
                           & vbCr _
                           & Application.ExecutablePath _
                           & vbCr _
                           & "Gecerli Modul : Fatura\Alınan Proforma Faturası", vbYesNo + vbCritical + vbQuestion + vbMsgBoxHelp, "© Cyletix Yazılım")
                    ' This is the last check. After it the handler goes straight to the account
                    ' lookup and database work with no further Yes/No prompts.
                    If uyari = vbYes Then
                        Exit For
                    Else
                        Exit Sub
                    End If
                End If
            Next


            Dim silmekstre As String
            ' The batch first counts live header rows (F=0) for this IslemNo and company, and only
            ' when one exists does it set F to 1 on the matching rows of five tables, so a first
            ' save retires nothing. Account, header, stock and cash rows also get the current user
            ' and server time. The line table is updated without the F=0 filter and without user
            ' or time, and the cash table matches on Islem_No instead. Its own BEGIN TRAN and
            ' COMMIT nest inside the SqlTransaction it later joins, so in SQL Server that inner
            ' COMMIT does not make the changes permanent and the outer rollback still undoes them.
            silmekstre = "declare @sayi as int" & vbCr _
                & "BEGIN TRAN " & vbCr _
                & "set @sayi=(select count(IslemNo) from tbl_agfatura where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " & vbCr _
                & "if @sayi>0 begin" & vbCr _
                & "UPDATE TBLCARIHAR   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " _
                & " UPDATE TBL_AGFATURA SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " _
                & " UPDATE TBL_ADFATURA SET F='1' WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu " _
                & " UPDATE TBLSTHARK    SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " _
                & " UPDATE TBLKASAISL   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu" & vbCr _
                & "end COMMIT TRAN "
            ' The command is only built here and is executed after the lock check, so an account
            ' found locked stops the save before any row changes.
            Dim sate As New SqlCommand(silmekstre, baglanti)
            ' The inserts below use the same IslemNo and company code, which is what lets a later
            ' save of this invoice find and retire the rows written now.
            sate.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            sate.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            sate.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text

            Dim cari_kilit As String

            ' The lock value is looked up for the account code in txtcarikod and the current
            ' company, with single quotes in both values doubled before they are placed in the SQL
            ' literal. cari_kilit is then read as the result of the strdeger_al call.
            strdeger_al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod='" & txtcarikod.Text.Replace("'", "''") & "' And Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Kilit", "", cari_kilit)
            ' An empty result only shows a notice, and the save carries on. Of the non-empty
            ' values only "Etkin" blocks the save, and any other value lets it proceed.
            If cari_kilit <> "" Then
                If cari_kilit = "Etkin" Then
                    MsgBox("Uyarı : " _
                           & vbCr _
                           & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" _
                           & vbCr _
                           & "Dizin : " _
                           & vbCr _
                           & Application.ExecutablePath _
                           & vbCr _
                           & "Gecerli Modul : Fatura\Alınan Proforma Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
                    ' Clearing the account code and name makes the user pick an account again
                    ' before a retry. Nothing has been written at this point.
                    txtcarikod.Text = ""
                    txtcariadi.Text = ""
                    Exit Sub
                End If
            Else
                MsgBox("Uyarı : " _
                       & vbCr _
                       & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." _
                       & vbCr _
                       & "Dizin : " _
                       & vbCr _
                       & Application.ExecutablePath _
                       & vbCr _
                       & "Gecerli Modul : Fatura\Alınan Proforma Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
            End If


            ' The retire batch runs only after the lock check, in one transaction with the inserts
            ' below, so a failed save leaves the earlier copy live.
            Dim kayitIslemi As SqlTransaction = baglanti.BeginTransaction()
            ' BeginTransaction above requires baglanti to be open already, because this handler
            ' opens nothing itself and SqlConnection throws on a closed connection.
            Try
            ' Every command run on baglanti while kayitIslemi is pending must carry it, because
            ' SqlClient rejects a command on that connection without its transaction. That is why
            ' the header command and each line command also set Transaction before executing.
            sate.Transaction = kayitIslemi
            ' The retire batch runs first so that the header and lines inserted next are the only
            ' rows left with F=0 for this IslemNo.
            sate.ExecuteNonQuery()

            Dim BindCekIslemler As New BindingSource
            Dim CekIslemDt As New DataSet
            Dim addekstre As String
            addekstre = "INSERT INTO [TBL_AGFATURA]    ([Fatura_Turu]   ,[IslemNo]   ,[Fatura_No]   ,[Irsaliye_No]   ,[Tarih]   ,[Irsaliye_Tarihi]   ,[Zaman]   ,[Cari_Kodu]   ,[Cari_Adi]   ,[Odemeler]    ,[Ticari_Islem_G]   ,[Kdv_Muafiyet_Kodu]  ,[Otv_Muafiyet_Kodu]   ,[T_Masraf]   ,[T_Indirim]    ,[T_Tutar]    ,[T_Ek_Vergiler]    ,[T_Kdv]    ,[T_Tevkifat]    ,[Net_Tutar]    ,[Kasa_Kodu]    ,[Kasa_Adi]    ,[Plasiyer_Kodu]  ,[Plasiyer_Adi]   ,[Cevap_Durum_Kodu]  ,[Cevap_Durum_Aciklamasi]  ,[Cevap_Durum_Aciklamasi_Detay]  ,[Fatura_Cevabi]  ,[Fatura_Cevap_Notu]  ,[Fatura_Cevap_Tarihi]  ,[Fatura_Durum_Kodu]  ,[Fatura_Durum_Aciklamasi]  ,[Fatura_Durum_Aciklamasi_Detay]  ,[Zarf_No]  ,[Zarf_Tarihi]  ,[Iptal] ,[Senaryo]   ,[UUID]             ,[Sevk_Cari_Kodu]            ,[Sevk_Cari_Adi]            ,[Irsaliye_Turu]            ,[Odeme_Tipi]            ,[Aciklama]            ,[Notlar1]            ,[Notlar2]            ,[Notlar3]            ,[Notlar4]            ,[Yaziyla_Tutar]  ,[Sirket_Kodu]   ,[F]   ,[Kullanici]   ,[KayitTarihi])  VALUES      (@Fatura_Turu    ,@IslemNo    ,@Fatura_No   ,@Irsaliye_No  ,@Tarih  ,@Irsaliye_Tarihi        ,@Zaman       ,@Cari_Kodu      ,@Cari_Adi     ,@Odemeler    ,@Ticari_Islem_G   ,@Kdv_Muafiyet_Kodu  ,@Otv_Muafiyet_Kodu  ,@T_Masraf  ,@T_Indirim       ,@T_Tutar      ,@T_Ek_Vergiler     ,@T_Kdv     ,@T_Tevkifat    ,@Net_Tutar   ,@Kasa_Kodu  ,@Kasa_Adi   ,@Plasiyer_Kodu   ,@Plasiyer_Adi   ,@Cevap_Durum_Kodu  ,@Cevap_Durum_Aciklamasi  ,@Cevap_Durum_Aciklamasi_Detay  ,@Fatura_Cevabi  ,@Fatura_Cevap_Notu  ,@Fatura_Cevap_Tarihi  ,@Fatura_Durum_Kodu  ,@Fatura_Durum_Aciklamasi  ,@Fatura_Durum_Aciklamasi_Detay  ,@Zarf_No  ,@Zarf_Tarihi  ,@Iptal  ,@Senaryo   ,@UUID             ,@Sevk_Cari_Kodu            ,@Sevk_Cari_Adi            ,@Irsaliye_Turu            ,@Odeme_Tipi            ,@Aciklama            ,@Notlar1            ,@Notlar2            ,@Notlar3            ,@Notlar4            ,@Yaziyla_Tutar  ,@Sirket_Kodu   ,@F   ,@Kullanici    ,@KayitTarihi)  "
            Dim adddekstre As New SqlCommand(addekstre, baglanti)

            ' The line inserts write the same fixed type code, so the header value and the line
            ' value have to be kept equal.
            adddekstre.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "05"
            adddekstre.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            adddekstre.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
            adddekstre.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 500).Value = txtirsaliyeno.Text
            ' The invoice date is saved with its time part, while the waybill date below drops it
            ' through .Date.
            adddekstre.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
            adddekstre.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = DtIrsaliyetarihi.Value.Date
            ' Zaman takes TextBox2 as typed, and a longer value is cut to 10 characters by the
            ' parameter size.
            adddekstre.Parameters.Add("@Zaman", SqlDbType.VarChar, 10).Value = TextBox2.Text
            adddekstre.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
            adddekstre.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text

            'Odemeler
            adddekstre.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
            'Ticari_Islem_G
            adddekstre.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text
            'Kdv_Muafiyet_Kodu
            adddekstre.Parameters.Add("@Kdv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = ""
            'Otv_Muafiyet_Kodu
            adddekstre.Parameters.Add("@Otv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = ""
            ' The totals are passed as text and converted when the command runs. A blank or
            ' non-numeric total makes the insert fail and the whole save roll back.
            adddekstre.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = TxtToplamMasraf.Text
            adddekstre.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = TxtToplamIndirim.Text
            adddekstre.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = TxtToplam.Text
            adddekstre.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = TxtToplamEkVergiler.Text
            adddekstre.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TxtToplamKdv.Text
            ' Withholding is always written as 0 here, whatever the form shows.
            adddekstre.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = 0
            adddekstre.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = TxtNetTutar.Text
            'Kasa_Kodu
            adddekstre.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
            'Kasa_Adi
            adddekstre.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""
            ' An empty combo text equals Nothing in a VB string comparison, so with no salesperson
            ' selected two empty strings are written. Otherwise the code comes from SelectedValue
            ' and the name from the displayed text.
            If CboxPlasiyer.Text = Nothing Then
                'Plasiyer_Kodu
                adddekstre.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                'Plasiyer_Adi
                adddekstre.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
            Else
                'Plasiyer_Kodu
                adddekstre.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
                'Plasiyer_Adi
                adddekstre.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
            End If

            'Cevap_Durum_Kodu
            adddekstre.Parameters.Add("@Cevap_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
            'Cevap_Durum_Aciklamasi
            adddekstre.Parameters.Add("@Cevap_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
            'Cevap_Durum_Aciklamasi_Detay
            adddekstre.Parameters.Add("@Cevap_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
            'Fatura_Cevabi
            adddekstre.Parameters.Add("@Fatura_Cevabi", SqlDbType.VarChar, 50).Value = ""
            'Fatura_Cevap_Notu
            adddekstre.Parameters.Add("@Fatura_Cevap_Notu", SqlDbType.VarChar, 500).Value = ""
            'Fatura_Cevap_Tarihi
            adddekstre.Parameters.Add("@Fatura_Cevap_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
            'Fatura_Durum_Kodu
            adddekstre.Parameters.Add("@Fatura_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
            'Fatura_Durum_Aciklamasi
            adddekstre.Parameters.Add("@Fatura_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
            'Fatura_Durum_Aciklamasi_Detay
            adddekstre.Parameters.Add("@Fatura_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
            'Zarf_No
            adddekstre.Parameters.Add("@Zarf_No", SqlDbType.VarChar, 150).Value = ""
            'Zarf_Tarihi
            adddekstre.Parameters.Add("@Zarf_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
            'Iptal
            adddekstre.Parameters.Add("@Iptal", SqlDbType.Bit).Value = False
            'Senaryo
            adddekstre.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = ""
            'UUID
            adddekstre.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = ""
            'Sevk_Cari_Kodu
            adddekstre.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = TextBox27.Text
            'Sevk_Cari_Adi
            adddekstre.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = TextBox28.Text
            'Irsaliye_Turu
            adddekstre.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = TextBox30.Text
            'Odeme_Tipi
            adddekstre.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
            'Aciklama
            adddekstre.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox31.Text
            'Notlar1
            adddekstre.Parameters.Add("@Notlar1", SqlDbType.VarChar, 250).Value = ""
            'Notlar2
            adddekstre.Parameters.Add("@Notlar2", SqlDbType.VarChar, 250).Value = ""
            'Notlar3
            adddekstre.Parameters.Add("@Notlar3", SqlDbType.VarChar, 250).Value = ""
            'Notlar4
            adddekstre.Parameters.Add("@Notlar4", SqlDbType.VarChar, 250).Value = ""
            'Yaziyla_Tutar
            adddekstre.Parameters.Add("@Yaziyla_Tutar", SqlDbType.VarChar, 500).Value = ""

            adddekstre.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            ' F = 0 marks this header live. It is the flag the retire batch filters on, so the
            ' next save of the same IslemNo will set it to 1.
            adddekstre.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            adddekstre.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            ' KayitTarihi comes from the client clock through Now, while the retire batch stamps
            ' rows with the server's GETDATE(), so the two times can differ.
            adddekstre.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

            adddekstre.CommandType = CommandType.Text
            ' The header and each line run as separate commands inside the same transaction as the
            ' retire batch. A failure inside the loop rolls back the header, the lines and the
            ' retire step.
            adddekstre.Transaction = kayitIslemi
            adddekstre.ExecuteNonQuery()

            Dim x As Integer


            ' Unlike the checks, this loop runs to RowCount - 1, so the last grid row is also
            ' considered and is kept out only by the condition below.
            For x = 0 To DataGridKalemler.RowCount - 1
                ' And binds tighter than Or, so a row is written when it has both a stock code and
                ' a stock name, or when it is a discount row with neither. For example, code "A1"
                ' with no name is skipped silently, while an "Indirim" row with both fields empty
                ' is written. A non-discount row with no code and no name, such as a blank last
                ' row, is skipped.
                If DataGridKalemler.Item("Stok_Kodu", x).Value <> "" And DataGridKalemler.Item("Stok_Adi", x).Value <> "" Or DataGridKalemler.Item("Stok_Kodu", x).Value = "" And DataGridKalemler.Item("Stok_Adi", x).Value = "" And DataGridKalemler.Item("Tur", x).Value = "Indirim" Then
                    Dim addekstres As String
                    addekstres = "INSERT INTO [TBL_ADFATURA]  ([Fatura_Turu]    ,[IslemNo]    ,[Fatura_No]     ,[Irsaliye_No]      ,[Tarih]       ,[Tur]        ,[Barkod_Kodu]         ,[Stok_Kodu]          ,[Stok_Adi]           ,[Miktar]            ,[Birim]  ,[Birim_Fiyat]  , [Kdv_D_H] ,[Dovizli_Birim_Fiyat]   ,[Doviz_Turu]    ,[Indirim]     ,[Kdv]      ,[Vergi_Kodu]       ,[Vergi_Orani]   ,[ReasonCode]       ,[Tutar]         ,[Doviz_Tutari]          ,[Kdv_Tutari]           ,[Vergi_Tutari]            ,[Ozel_Hareket_No]  ,[Teslimat_No]   ,[Cikis_Izleme_No]    ,[Siparis_Fis_No]     ,[Siparis_Tarihi]      ,[Odeme_Sekli]         ,[Depo_Kodu]          ,[Depo_Adi]  ,[Puan_Miktar]   ,[Puan_Deger]    ,[Sirket_Kodu]     ,[Stok_Turu]      ,[Indirim_Tutar]       ,[Kdvli_Tutar]        ,[Cari_Kodu]         ,[Cari_Adi]          ,[F],[ID])  VALUES     (@Fatura_Turu   ,@IslemNo   ,@Fatura_No  ,@Irsaliye_No ,@Tarih         ,@Tur        ,@Barkod_Kodu       ,@Stok_Kodu      ,@Stok_Adi     ,@Miktar    ,@Birim   ,@Birim_Fiyat   ,@Kdv_D_H  ,@Dovizli_Birim_Fiyat ,@Doviz_Turu         ,@Indirim        ,@Kdv       ,@Vergi_Kodu      ,@Vergi_Orani      ,@ReasonCode     ,@Tutar    ,@Doviz_Tutari   ,@Kdv_Tutari  ,@Vergi_Tutari ,@Ozel_Hareket_No          ,@Teslimat_No         ,@Cikis_Izleme_No        ,@Siparis_Fis_No       ,@Siparis_Tarihi      ,@Odeme_Sekli   ,@Depo_Kodu  ,@Depo_Adi ,@Puan_Miktar         ,@Puan_Deger        ,@Sirket_Kodu       ,@Stok_Turu      ,@Indirim_Tutar     ,@Kdvli_Tutar    ,@Cari_Kodu   ,@Cari_Adi  ,@F,@ID)"
                    ' A new command for each line keeps each row's parameter set separate, since
                    ' adding the same names to one command again would duplicate them.
                    Dim YeniCariMuh As New SqlCommand(addekstres, baglanti)
                    ' A local declared inside the loop without an initializer keeps its value
                    ' between iterations. A discount row therefore reuses the ID of the most
                    ' recent non-discount line written before it, which ties the discount to that
                    ' item. A discount row with no such line before it gets a new ID.
                    Dim Idd As String
                    ' Non-discount lines always get a fresh Guid, and that value stays in Idd for
                    ' any discount rows that follow them.
                    If DataGridKalemler.Item("Tur", x).Value <> "Indirim" Then
                        Idd = Guid.NewGuid.ToString()
                        YeniCariMuh.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = Idd
                    Else
                        ' For example, rows item, discount, discount write IDs G1, G1, G1, while
                        ' rows discount, discount, item write G0, G0, G1.
                        If Idd Is Nothing Then Idd = Guid.NewGuid.ToString()
                        YeniCariMuh.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = Idd
                    End If

                    YeniCariMuh.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "05"
                    YeniCariMuh.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                    YeniCariMuh.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
                    YeniCariMuh.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
                    YeniCariMuh.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value

                    YeniCariMuh.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Tur", x).Value
                    ' Comparing a cell to Nothing is late-bound, so an empty string, and for a
                    ' numeric cell a 0, also takes the default branch. Every guarded column below
                    ' follows this same pattern.
                    If DataGridKalemler.Item("Barkod_Kodu", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        YeniCariMuh.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Barkod_Kodu", x).Value
                    End If
                    If DataGridKalemler.Item("Stok_Kodu", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        YeniCariMuh.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", x).Value
                    End If
                    If DataGridKalemler.Item("Stok_Adi", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = ""
                    Else
                        YeniCariMuh.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", x).Value
                    End If
                    If DataGridKalemler.Item("Miktar", x).Value = Nothing Then
                        ' Miktar and Puan_Miktar are sent as Real, a single-precision float, so a
                        ' quantity with many significant digits can be stored rounded.
                        YeniCariMuh.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0
                    Else
                        YeniCariMuh.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Miktar", x).Value
                    End If
                    If DataGridKalemler.Item("Birim", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = ""
                    Else
                        YeniCariMuh.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Birim", x).Value
                    End If
                    If DataGridKalemler.Item("Birim_Fiyat", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = 0
                    Else
                        ' Grid values go into Money and Real parameters as they are. A non-numeric
                        ' text cell only fails when the command executes, and that rolls back the
                        ' whole save.
                        YeniCariMuh.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", x).Value
                    End If
                    If DataGridKalemler.Item("Kdv_D_H", x).Value = Nothing Then
                        ' Numeric 0 defaults on VarChar parameters, here and for Doviz_Turu,
                        ' Indirim and Vergi_Orani, are stored as the text "0".
                        YeniCariMuh.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = 0
                    Else
                        YeniCariMuh.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Kdv_D_H", x).Value
                    End If
                    If DataGridKalemler.Item("Dovizli_Birim_Fiyat", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0
                    Else
                        YeniCariMuh.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Dovizli_Birim_Fiyat", x).Value
                    End If
                    If DataGridKalemler.Item("Doviz_Turu", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = 0
                    Else
                        YeniCariMuh.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Doviz_Turu", x).Value
                    End If

                    If DataGridKalemler.Item("Indirim", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0
                    Else
                        YeniCariMuh.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Indirim", x).Value
                    End If
                    ' Kdv, Tutar and Kdv_Tutari have no Nothing guard. An empty cell leaves the
                    ' parameter value Nothing, which SqlClient does not send, so the insert fails
                    ' and everything rolls back.
                    YeniCariMuh.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridKalemler.Item("Kdv", x).Value
                    If DataGridKalemler.Item("Vergi_Kodu", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        YeniCariMuh.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Kodu", x).Value
                    End If
                    If DataGridKalemler.Item("Vergi_Orani", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0
                    Else
                        YeniCariMuh.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Orani", x).Value
                    End If
                    If DataGridKalemler.Item("ReasonCode", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""
                    Else
                        YeniCariMuh.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("ReasonCode", x).Value
                    End If
                    YeniCariMuh.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridKalemler.Item("Tutar", x).Value
                    If DataGridKalemler.Item("Doviz_Tutari", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0
                    Else
                        YeniCariMuh.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Doviz_Tutari", x).Value
                    End If
                    YeniCariMuh.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Kdv_Tutari", x).Value
                    If DataGridKalemler.Item("Vergi_Tutari", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0
                    Else
                        YeniCariMuh.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Vergi_Tutari", x).Value
                    End If
                    If DataGridKalemler.Item("Ozel_Hareket_No", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        YeniCariMuh.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Ozel_Hareket_No", x).Value
                    End If
                    If DataGridKalemler.Item("Teslimat_No", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        YeniCariMuh.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Teslimat_No", x).Value
                    End If
                    If DataGridKalemler.Item("Cikis_Izleme_No", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        YeniCariMuh.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Cikis_Izleme_No", x).Value
                    End If
                    If DataGridKalemler.Item("Siparis_Fis_No", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        YeniCariMuh.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Siparis_Fis_No", x).Value
                    End If
                    If DataGridKalemler.Item("Siparis_Tarihi", x).Value = Nothing Then
                        ' A line without its own order date takes the invoice date, time part
                        ' included.
                        YeniCariMuh.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                    Else
                        YeniCariMuh.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DataGridKalemler.Item("Siparis_Tarihi", x).Value
                    End If
                    If DataGridKalemler.Item("Odeme_Sekli", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = ""
                    Else
                        YeniCariMuh.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Odeme_Sekli", x).Value
                    End If
                    If DataGridKalemler.Item("Depo_Kodu", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        YeniCariMuh.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Depo_Kodu", x).Value
                    End If
                    If DataGridKalemler.Item("Depo_Adi", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = ""
                    Else
                        YeniCariMuh.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Depo_Adi", x).Value
                    End If
                    ' Here the grid column names differ from the table columns: Puan feeds
                    ' Puan_Miktar and Puan_Degeri feeds Puan_Deger.
                    If DataGridKalemler.Item("Puan", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0
                    Else
                        YeniCariMuh.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Puan", x).Value
                    End If
                    If DataGridKalemler.Item("Puan_Degeri", x).Value = Nothing Then
                        YeniCariMuh.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0
                    Else
                        YeniCariMuh.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = DataGridKalemler.Item("Puan_Degeri", x).Value
                    End If

                    ' Stok_Turu, Indirim_Tutar and Kdvli_Tutar are always written as empty or 0
                    ' and are not taken from the grid.
                    YeniCariMuh.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                    'Stok_Turu
                    YeniCariMuh.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
                    'Indirim_Tutar
                    YeniCariMuh.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
                    'Kdvli_Tutar
                    YeniCariMuh.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
                    ' The account code and name are copied from the header fields onto each line,
                    ' so the header and its lines name the same account.
                    YeniCariMuh.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                    YeniCariMuh.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                    ' F = 0 makes the line live like its header. The retire batch later flags
                    ' lines by IslemNo and company alone.
                    YeniCariMuh.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                    YeniCariMuh.CommandType = CommandType.Text
                    YeniCariMuh.Transaction = kayitIslemi
                    YeniCariMuh.ExecuteNonQuery()
                End If
            Next
            ' The commit happens only after the header and every qualifying line succeed. If no
            ' grid row qualifies, a header with no lines is committed.
            kayitIslemi.Commit()
            Catch
                ' Rollback also undoes the retire batch. The bare Throw rethrows the original
                ' exception, so the closing steps below are skipped and the form stays open for
                ' another try.
                kayitIslemi.Rollback()
                Throw
            End Try
            ' Closing and resetting run only after a commit, and pcount, psay and cons are set
            ' back to 0 after the form has closed.
            Me.Close()
            pcount = 0
            psay = 0
            cons = 0

            ' This is called last, after the commit, so anything Yenile reads from the database
            ' already includes the saved invoice.
            FrmFaturalar.Yenile()
        End If
    End Sub
End Class
